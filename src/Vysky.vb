Module Vysky
    Public seznamVysek() As String = New String(23) {"C", "Cis", "D", "Dis", "E", "F", "Fis", "G", "Gis", "A", "Ais", "H", "c", "cis", "d", "dis", "e", "f", "fis", "g", "gis", "a", "ais", "h"}

    Public Function GetVyskaIndexFromText(vyska As String) As Integer
        'V poli seznamVysek vrat index daného řetězce vyska
        For i As Integer = 0 To (seznamVysek.Length - 1) Step 1
            ' Returns a 1-based position, so "C" gives 1 and "h" gives 24.
            If vyska = seznamVysek(i) Then Return i + 1
        Next
        'Pokud došlo až sem, to znamená, že vyska se v seznamuVysek nevyskytuje.
        Throw New Exception()
    End Function
    Public Function GetVyskaTextFromIndex(index As Integer) As String
        ' Takes a 0-based index, valid from 0 to 23, so 0 gives "C".
        If index < 0 Or index >= seznamVysek.Length Then Throw New Exception()

        Return seznamVysek(index)
    End Function
End Module
