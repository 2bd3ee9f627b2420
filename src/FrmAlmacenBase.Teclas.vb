Partial Class FrmAlmacenBase
    Inherits System.Windows.Forms.Form

    Friend WithEvents bt_4 As Button
    Friend WithEvents Button28 As Button
    Friend WithEvents bt_1 As Button
    Friend WithEvents bt_2 As Button
    Friend WithEvents bt_3 As Button
    Friend WithEvents bt_7 As Button
    Friend WithEvents Button32 As Button
    Friend WithEvents bt_0 As Button
    Friend WithEvents Button33 As Button
    Friend WithEvents bt_ce As Button
    Friend WithEvents Button11 As Button
    Friend WithEvents Button13 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents Button14 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button15 As Button
    Friend WithEvents Button16 As Button
    Friend WithEvents Button17 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents Button35 As Button
    Friend WithEvents Button36 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents cmdComenzarInventario As Button
    Friend WithEvents Nombre As DataGridViewTextBoxColumn
    Friend WithEvents Stock As DataGridViewTextBoxColumn
    Friend WithEvents coste As DataGridViewTextBoxColumn

    ''' <summary>Gives each key of PanelTeclado what it types (its Tag), its caption and its place.</summary>
    Private Sub CompletarMenu()
        ' The keys and the tag list below are paired by position, so both must keep the same order
        ' and the same count of 44: bt_ce takes "No" and Button2 takes "Q".
        Dim teclas() As Button = {bt_1, bt_2, bt_3, bt_4, bt_5, bt_6, bt_7, bt_8, bt_9, bt_0, bt_ce, Button2, Button5, Button6, Button7, Button8, Button9, Button10, Button11, Button12, Button13, Button14, Button15, Button16, Button17, Button18, Button19, Button20, Button21, Button22, Button23, Button24, Button25, Button26, Button27, Button28, Button29, Button30, Button31, Button32, Button33, Button34, Button35, Button36}
        ' Split with no separator breaks on spaces. "No" and "Sp" are markers for the erase and
        ' space keys rather than text to type; the test that clicks "A", "B", "No", "Sp", "C"
        ' expects "A C". Both "," and "." are present, so either culture's decimal separator has a
        ' key.
        Dim tags() As String = Split("1 2 3 4 5 6 7 8 9 0 No Q W E R T Y U I O P A S D F G H J K L Ñ Z X C V B N M , . - / @ Sp")
        For i As Integer = 0 To teclas.Length - 1
            teclas(i).Tag = tags(i)
            ' Only the two markers get a word caption; every other key shows its own tag.
            teclas(i).Text = If(tags(i) = "No", "Borrar", If(tags(i) = "Sp", "Espacio", tags(i)))
            ' Twelve keys per row, on a 62 by 56 pitch with a 4 pixel margin and 58 by 52 keys.
            ' For example, i = 13 (Button5, "W") sits in column 1, row 1, at x = 66, y = 60. The
            ' 44 keys fill rows 0 to 3, and the last row holds 8 keys.
            teclas(i).SetBounds(4 + (i Mod 12) * 62, 4 + (i \ 12) * 56, 58, 52)
        Next
    End Sub
End Class
