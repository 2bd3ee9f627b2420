' Stand-in for the maker's hidden string table: the real build reads each string by its number from
' a table hidden from readers. That table is not here and is not decoded, so every string is empty.
Public Module SIGVC
    Public Function MS(ByVal numero As Integer) As String
        Return String.Empty
    End Function
End Module
