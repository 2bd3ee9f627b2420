' The host's part: sets what Almacenes reads and opens its form.
' Usage: mono Ejemplo.exe [tipoInventario]   (4 is the start of an inventory)
Imports System.Configuration
Imports Almacenes

Module Ejemplo
    Sub Main(ByVal args() As String)
        Globales.Conexion = ConfigurationManager.AppSettings("Conexion")
        Globales.Directorio = AppDomain.CurrentDomain.BaseDirectory
        Globales.Fwk = ""
        Globales.Idioma = ConfigurationManager.AppSettings("Idioma")
        If args.Length > 0 Then DeclaracionesGlobales.tipoInventario = CInt(args(0))
        ' As on Windows, an error in an event (a hidden string stops a job) is shown and the form stays.
        AddHandler Application.ThreadException,
            Sub(o, e)
                If New ThreadExceptionDialog(e.Exception).ShowDialog() = DialogResult.Abort Then Application.Exit()
            End Sub
        Application.Run(New FrmAlmacenBase(TiposAlmacen.Almacenes, 1024, 768, "Almacén"))
    End Sub
End Module
