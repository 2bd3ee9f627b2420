Imports System.Configuration
Imports System.Reflection
Imports NUnit.Framework
Imports PanelTactil2017
Imports UtilidadesNet

''' <summary>Each job of FrmAlmacenBase, run on the form as the host opens it, against src/Almacenes.sql.</summary>
<TestFixture, Apartment(Threading.ApartmentState.STA)>
Public Class FrmAlmacenBaseTests
    ''' <summary>
    ''' Exceptions thrown in UI event handlers reach Application.ThreadException instead of the
    ''' test, so they are collected here and asserted on.
    ''' </summary>
    Private ReadOnly errores As New List(Of Exception)
    Private contestador As Timer
    ''' <summary>
    ''' Tells the timer whether to accept each modal dialog or close it, which leaves Cancel as its
    ''' result.
    ''' </summary>
    Private aceptarDialogo As Boolean
    Private dialogos As Integer
    Private f As FrmAlmacenBase

    <OneTimeSetUp>
    Public Sub Preparar()
        ' The handler is added once for the fixture; Contestar clears the list before each test.
        AddHandler Application.ThreadException, Sub(o, e) errores.Add(e.Exception)
        Globales.Conexion = ConfigurationManager.AppSettings("Conexion")
    End Sub

    ''' <summary>Answers each modal dialog that opens: accepts it or closes it.</summary>
    <SetUp>
    Public Sub Contestar()
        errores.Clear()
        dialogos = 0
        ' A Windows Forms timer ticks on the UI thread inside any message loop, including the one
        ' a modal dialog runs, so ShowDialog returns without a user.
        contestador = New Timer With {.Interval = 100}
        AddHandler contestador.Tick,
            Sub()
                ' ToList takes a copy first, because closing a dialog changes
                ' Application.OpenForms during the loop.
                For Each dialogo In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                    dialogos += 1
                    If aceptarDialogo Then dialogo.AcceptButton.PerformClick() Else dialogo.Close()
                Next
            End Sub
        contestador.Start()
    End Sub

    <TearDown>
    Public Sub Cerrar()
        ' The timer is disposed so it cannot answer dialogs in the next test; the form is closed
        ' only if it is still open.
        contestador.Dispose()
        If f IsNot Nothing AndAlso Not f.IsDisposed Then f.Close()
    End Sub

    ''' <summary>Opens the form as the example does. Its Load stops where CargaFamilias needs its hidden SQL.</summary>
    Private Sub Abrir(Optional idioma As String = "", Optional ancho As Double = 1024, Optional alto As Double = 768)
        Globales.Idioma = idioma
        f = New FrmAlmacenBase(TiposAlmacen.Almacenes, ancho, alto, "Almacén")
        f.Show()
        Application.DoEvents()
        ' Single also fails when no exception or more than one was caught, so any other Load
        ' failure makes Abrir fail.
        Assert.That(errores.Single().StackTrace, Does.Contain("CargaFamilias"))
        errores.Clear()
    End Sub

    ''' <summary>Delivers a key to a control as the X11 driver does: there is no window manager under Xvfb to give the form the keyboard.</summary>
    Private Sub Pulsar(control As Control, tecla As Keys, Optional caracter As Char = Nothing)
        ' WndProc is protected, so it is invoked through reflection.
        Dim procedimiento = GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' &H100 is WM_KEYDOWN and &H102 is WM_CHAR; the key code travels in wParam. A character
        ' message is sent only when one is given.
        Dim mensajes As New List(Of Message) From {Message.Create(control.Handle, &H100, CType(tecla, IntPtr), IntPtr.Zero)}
        If caracter <> Nothing Then mensajes.Add(Message.Create(control.Handle, &H102, CType(AscW(caracter), IntPtr), IntPtr.Zero))
        For Each m In mensajes
            ' PreProcessMessage runs first, as the message loop does, so form-level key handling
            ' such as Enter moving focus sees the key; when it reports the key handled, WndProc is
            ' skipped.
            If Not control.PreProcessMessage(m) Then procedimiento.Invoke(control, {m})
        Next
        Application.DoEvents()
    End Sub

    Private Sub Teclas(ParamArray tags() As String)
        For Each tag In tags
            ' Single fails if no key, or more than one key, carries the tag.
            f.PanelTeclado.Controls.Cast(Of Button)().Single(Function(b) b.Tag = tag).PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' Expected colours are built opaque, the way the colours are read from the Colores table, so
    ''' Equals compares like with like.
    ''' </summary>
    Private Shared Function Opaco(rgb As Integer) As Color
        Return Color.FromArgb(255, Color.FromArgb(rgb))
    End Function

    <Test>
    Public Sub AbreConTituloColoresTamañoYTraduccion()
        Abrir()
        Assert.That(f.lblTitulo.Text, [Is].EqualTo("Almacén"))
        Assert.That(f.BackColor, [Is].EqualTo(Opaco(3100527)))
        Assert.That(f.PanelFondo.BackColor, [Is].EqualTo(Opaco(15265524)))
        Assert.That(f.btnAceptar.BackColor, [Is].EqualTo(Opaco(13163760)))
        Assert.That(f.bt_salir.Text, [Is].EqualTo("Salir"))
        Assert.That(f.bt_salir.Width, [Is].EqualTo(92))
        f.Close()

        Abrir("en", 512, 384)
        Assert.That(f.bt_salir.Text, [Is].EqualTo("Exit"))
        Assert.That(f.lblTitulo.Text, [Is].EqualTo("Almacén"))
        ' Halving both sizes doubles the button width, from 92 to 184; translation changed Salir
        ' to Exit but left the constructor's title as it was.
        Assert.That(f.bt_salir.Width, [Is].EqualTo(184))
    End Sub

    <Test>
    Public Sub UnaFamiliaMuestraSoloSusProductos()
        Abrir()
        Dim botones = f.PanelFamilias.Controls.Cast(Of ObjetoPanel)().ToList()
        Assert.That(botones.Select(Function(b) b.TextoBoton), [Is].EqualTo({"¿?", "Bebidas", "Conservas", "Limpieza"}))
        Assert.That(botones(1).ColorBoton, [Is].EqualTo(Opaco(6737151)))
        Assert.That(botones(2).ColorBoton, [Is].EqualTo(Color.FromArgb(250, 250, 250)))
        ' Shown first so the test can check that choosing a family hides it again.
        f.PanelIStock.Visible = True

        botones(1).PerformClick()
        Dim nombres = f.grid_Almacen.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("Nombre").Value)
        Assert.That(nombres, [Is].EqualTo({"Agua 1,5 l", "Zumo de naranja"}))
        Assert.That(f.PanelIStock.Visible, [Is].False)
        Assert.That(f.grid_Almacen.Visible, [Is].True)

        ' The first button, "¿?", leaves the grid with no rows.
        botones(0).PerformClick()
        Assert.That(f.grid_Almacen.Rows.Count, [Is].EqualTo(0))
        Assert.That(errores, [Is].Empty)
    End Sub

    <Test>
    Public Sub AceptarSinProductoOSinUnidadesAvisaYNoGraba()
        Abrir()
        f.txtBuscarXNombre.Focus()
        ' With no product chosen, F12 raises exactly one dialog.
        Pulsar(f.txtBuscarXNombre, Keys.F12)
        Assert.That(dialogos, [Is].EqualTo(1))

        ' Picking a product in the grid puts it here, from a column whose name is hidden.
        f.PanelIStock.Visible = True
        f.lblProductoSel.Text = "Agua 1,5 l"
        f.txtCoste.Text = "0.18"
        f.txtPrecio.Text = "0.45"
        f.btnAceptar.PerformClick()
        ' The second dialog is the warning for missing units, and focus is sent to the units box.
        Assert.That(dialogos, [Is].EqualTo(2))
        Assert.That(f.ActiveControl, [Is].SameAs(f.txtUnidades))
        ' Past the check, ConfirmaOperacion would fail on its hidden SQL and the panel would close.
        Assert.That(errores, [Is].Empty)
        Assert.That(f.PanelIStock.Visible, [Is].True)
    End Sub

    <Test>
    Public Sub ElTecladoEscribeEnLaCajaConFoco()
        Abrir()
        f.PanelIStock.Visible = True
        f.txtObservaciones.Text = "viejo"
        f.txtObservaciones.Focus()
        ' Trace: "viejo" does not survive, then A, B gives "AB", No removes B, Sp adds a space,
        ' and C gives "A C".
        Teclas("A", "B", "No", "Sp", "C")
        Assert.That(f.txtObservaciones.Text, [Is].EqualTo("A C"))

        Dim separador = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        f.txtCoste.Focus()
        ' The third decimal "7" and the letter "X" are both refused, which leaves "1" + separator
        ' + "25".
        Teclas("1", separador, "2", "5", "7", "X")
        Assert.That(f.txtCoste.Text, [Is].EqualTo("1" & separador & "25"))
    End Sub

    <Test>
    Public Sub EnterRecorreLasCajasYLasUnidadesRechazanLetras()
        Abrir()
        f.PanelIStock.Visible = True
        f.txtUnidades.Focus()
        Pulsar(f.txtUnidades, Keys.D1, "1"c)
        Pulsar(f.txtUnidades, Keys.A, "a"c)
        Assert.That(f.txtUnidades.Text, [Is].EqualTo("1"))
        ' The box with focus takes the Opaco(16773280) colour; once focus has left, it takes
        ' Opaco(16777215).
        Assert.That(f.txtUnidades.BackColor, [Is].EqualTo(Opaco(16773280)))

        ' Enter moves focus through units, cost, price, notes and then Aceptar, in that order.
        For Each siguiente As Control In {f.txtCoste, f.txtPrecio, f.txtObservaciones, f.btnAceptar}
            Pulsar(f.ActiveControl, Keys.Enter, ChrW(13))
            Assert.That(f.ActiveControl, [Is].SameAs(siguiente))
        Next
        Assert.That(f.btnAceptar.BackColor, [Is].EqualTo(Opaco(16773280)))
        Assert.That(f.txtUnidades.BackColor, [Is].EqualTo(Opaco(16777215)))
    End Sub

    <Test>
    Public Sub ComenzarInventarioGrabaSoloConAceptar()
        ' Set before Abrir, because the form reads it as it opens.
        DeclaracionesGlobales.tipoInventario = 4
        Abrir()
        ' Iniciar shows this button for tipoInventario 4 after CargaFamilias, which stops first.
        f.cmdComenzarInventario.Visible = True
        Dim bd As New ConexionNet(Globales.Conexion)
        ' The counts of Inventario and Pedido and the database status, joined with "|", so a
        ' single string comparison shows whether anything was written.
        Dim estado = Function() String.Join("|", bd.ConsultaBD_DataTable("SELECT (SELECT COUNT(*) FROM Inventario), (SELECT COUNT(*) FROM Pedido), (SELECT DetalleEstadoActualBaseDatos FROM Parametros)").Rows(0).ItemArray)
        Dim antes = estado().Split("|"c)
        f.txtUnidades.Text = "3"

        ' When the dialog is closed, nothing is written and the units text is kept.
        aceptarDialogo = False
        f.cmdComenzarInventario.PerformClick()
        Assert.That(dialogos, [Is].EqualTo(1))
        Assert.That(estado(), [Is].EqualTo(String.Join("|", antes)))
        Assert.That(f.txtUnidades.Text, [Is].EqualTo("3"))

        aceptarDialogo = True
        f.cmdComenzarInventario.PerformClick()
        aceptarDialogo = False
        ' For example, if antes was 5|12|x, accepting gives 6|13|V1.0: one row in each table, the
        ' status set, and the units box cleared.
        Assert.That(estado(), [Is].EqualTo((CInt(antes(0)) + 1) & "|" & (CInt(antes(1)) + 1) & "|V1.0"))
        Assert.That(f.txtUnidades.Text, [Is].Empty)
    End Sub

    <Test>
    Public Sub SalirCierraElFormulario()
        Abrir()
        f.bt_salir.PerformClick()
        ' Close on a form shown modeless disposes it.
        Assert.That(f.IsDisposed, [Is].True)
    End Sub
End Class
