''' <summary>
''' Represents a rest with a validated duration and draws it. The constructors accept 0.5 to 10 in
''' steps of 0.5, as notes do. Draw splits the duration into ordDelky values, largest first, and
''' draws each with DrawPomlka, which picks the image and vertical offset by duration and returns
''' the width used.
''' </summary>
Public Class Pomlka
    Inherits lineObject

    Sub New(ByVal length As Single)
        If length < 0.5 Or length > 10 Then
            Throw New Exception("Neplatná délka noty!")
        End If
        If length * 2 <> Math.Round(length * 2) Then
            Throw New Exception("Neplatná délka noty!")
        End If
        delka = length
    End Sub

    Public Sub New(ByVal del As String)
        Dim delFlo As Single
        delFlo = Val(del)
        If delFlo < 0.5 Or delFlo > 10 Then
            Throw New Exception("Neplatná délka noty!")
        End If
        If delFlo * 2 <> Math.Round(delFlo * 2) Then
            Throw New Exception("Neplatná délka noty!")
        End If
        delka = delFlo
    End Sub

    Public Shared Function Draw(ByRef g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal delka As Single) As Integer
        'delka bude vzdy kladna
        Dim tmpX As Integer = 0

        ' Same greedy split as for notes, but nothing counts the pieces; 7 draws a 6 then a 1.
        For i As Integer = ordDelky.Length - 1 To 0 Step -1
            While ordDelky(i) <= delka
                tmpX += DrawPomlka(g, x + tmpX, y, ordDelky(i))
                delka -= ordDelky(i)
            End While
        Next
        Return tmpX
    End Function

    Public Shared Function DrawPomlka(ByRef g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal delka As Single) As Integer
        Dim img As Image
        Dim tecka As Boolean = False

        If delka = 1.5 Or delka = 3 Or delka = 6 Then
            tecka = True
        End If

        ' The dot goes right of the rest, in the second space of the staff, before y takes the
        ' image's own offset.
        If tecka Then
            g.FillEllipse(Brushes.Black, x + 18, y + 13, 5, 5)
        End If

        ' Each image group gets its own offset from y: 10, 7, 15 and 10 px for 0.5, below 2, below
        ' 4 and the rest.
        If delka = 0.5 Then
            img = My.Resources.pomlka_0
            y += 10
        ElseIf delka < 2 Then
            img = My.Resources.pomlka_1
            y += 7
        ElseIf delka < 4 Then
            img = My.Resources.pomlka_2
            y += 15
        Else
            img = My.Resources.pomlka_4
            y += 10
        End If


        g.DrawImage(img, x, y, CInt(img.Width * 0.85), CInt(img.Height * 0.85))
        img.Dispose()

        ' Same width rule as notes, for example 50 px for a duration of 1.
        Return 10 + 40 * delka
    End Function

End Class
