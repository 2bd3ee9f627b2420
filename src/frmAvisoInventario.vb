''' <summary>Asks before an inventory begins: Aceptar answers OK, Cancelar answers Cancel.</summary>
Public Class frmAvisoInventario
    Inherits Form

    Public Sub New()
        Text = "Inventario"
        ClientSize = New Size(380, 120)
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        Dim aviso As New Label With {.Text = "Se va a comenzar un inventario. ¿Desea continuar?", .Location = New Point(12, 12), .Size = New Size(356, 40)}
        ' Because DialogResult is set on each button, a click closes the modal form with that
        ' result and needs no handler.
        Dim aceptar As New Button With {.Text = "Aceptar", .DialogResult = Windows.Forms.DialogResult.OK, .Location = New Point(196, 70), .Size = New Size(80, 36)}
        Dim cancelar As New Button With {.Text = "Cancelar", .DialogResult = Windows.Forms.DialogResult.Cancel, .Location = New Point(288, 70), .Size = New Size(80, 36)}
        Controls.AddRange({aviso, aceptar, cancelar})
        ' Enter and Escape then answer Aceptar and Cancelar. The test timer accepts a dialog
        ' through AcceptButton.
        AcceptButton = aceptar
        CancelButton = cancelar
    End Sub
End Class
