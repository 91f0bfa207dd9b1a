''' <summary>
''' Base of notes and rests: a duration, default 1, plus the ascending drawable durations that Draw
''' splits lengths into.
''' </summary>
Public MustInherit Class lineObject

    Public Shared ordDelky As Single() = {0.5, 1, 1.5, 2, 3, 4, 6}

    Dim _delka As Single = 1

    Public Property delka As Single

        Get
            Return _delka
        End Get
        Set(ByVal value As Single)
            _delka = value
        End Set

    End Property

    Public Sub SetDelka(ByVal d As Single)
        delka = d
    End Sub
End Class
