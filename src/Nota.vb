''' <summary>
''' Represents a note with a duration and pitch, and draws durations onto a staff. Both constructors
''' accept only durations from 0.5 to 10 in steps of 0.5, and the string constructor also maps the
''' pitch text to a VyskaTonu member. Draw splits such a duration into the drawable values in
''' ordDelky, largest first, and calls DrawNota once per piece, placing them left to right. DrawNota
''' chooses the head position, stem direction, sharp sign and image from pitch and duration, adds a
''' dot and ledger lines, and returns the horizontal space it used.
''' </summary>
Public Class Nota
    Inherits lineObject

    Public Sub New(ByVal del As String, ByVal vys As String)
        Dim delFlo As Single
        ' Val reads only the leading number, so text that does not start with one gives 0 and
        ' fails the range check below.
        delFlo = Val(del)
        If delFlo < 0.5 Or delFlo > 10 Then
            Throw New Exception("Neplatná délka noty!")
        End If
        ' Rejects values that are not whole multiples of 0.5; for example 1.25 doubles to 2.5,
        ' which differs from its rounded value.
        If delFlo * 2 <> Math.Round(delFlo * 2) Then
            Throw New Exception("Neplatná délka noty!")
        End If
        delka = delFlo
        ' A lowercase first letter selects the s-prefixed members, which DrawNota places higher on
        ' the staff, so "c" becomes "sc" while "C" becomes "c"; a name with no matching member
        ' makes Enum.Parse throw.
        If Char.IsLower(vys(0)) Then
            vys = "s" & vys
        End If
        vys = vys.ToLower
        vyska = [Enum].Parse(GetType(VyskaTonu), vys)
    End Sub

    ''' <summary>
    ''' Same duration rules as the string constructor; the integer height is assigned straight to
    ''' the enum property.
    ''' </summary>
    Public Sub New(ByVal length As Single, ByVal height As Integer)
        If length < 0.5 Or length > 10 Then
            Throw New Exception("Neplatná délka noty!")
        End If
        If length * 2 <> Math.Round(length * 2) Then
            Throw New Exception("Neplatná délka noty!")
        End If
        delka = length
        vyska = height
    End Sub

    Dim _vyska As VyskaTonu = VyskaTonu.c
    Public Property vyska As VyskaTonu
        Get
            Return _vyska
        End Get
        Set(ByVal value As VyskaTonu)
            _vyska = value
        End Set
    End Property

    Public Sub SetVyska(ByVal vys As VyskaTonu)
        vyska = vys
    End Sub

    ''' <summary>
    ''' Consumes delka greedily from the largest ordDelky value down, which always finishes because
    ''' every allowed duration is a multiple of the smallest value, 0.5. For example 5 draws a 4
    ''' then a 1, returns 170 + 50 = 220 and adds 2 to pocet, which the caller must initialise.
    ''' Halves are exact in Single, so the subtractions reach 0 without drift.
    ''' </summary>
    Public Shared Function Draw(ByRef g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal vyska As VyskaTonu, ByVal delka As Single, ByRef pocet As Integer) As Integer
        'delka bude vzdy kladna
        Dim tmpX As Integer = 0

        For i As Integer = ordDelky.Length - 1 To 0 Step -1
            While ordDelky(i) <= delka
                tmpX += DrawNota(g, x + tmpX, y, vyska, ordDelky(i))
                delka -= ordDelky(i)
                pocet += 1
            End While
        Next
        Return tmpX
    End Function

    Public Shared Function DrawNota(ByRef g As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal vyska As VyskaTonu, ByVal delka As Single) As Integer
        Dim img As Image
        Dim krizky As Boolean = False
        ' Stems point up for members whose enum value is at most h, and down for the rest.
        Dim ocasekNahoru As Boolean = vyska <= VyskaTonu.h
        Dim tecka As Boolean = False

        ' Moves y to the head position for each pitch; a sharp shares its natural's offset and
        ' sets krizky. For example sc lands 10 px below the given y and se exactly on it.
        Select Case vyska
            Case VyskaTonu.c
                y += 18
            Case VyskaTonu.cis
                y += 18
                krizky = True
            Case VyskaTonu.d
                y += 14
            Case VyskaTonu.dis
                y += 14
                krizky = True
            Case VyskaTonu.e
                y += 9
            Case VyskaTonu.f
                y += 4
            Case VyskaTonu.fis
                y += 4
                krizky = True
            Case VyskaTonu.g
                y -= 1
            Case VyskaTonu.gis
                y -= 1
                krizky = True
            Case VyskaTonu.a
                y -= 6
            Case VyskaTonu.ais
                y -= 6
                krizky = True
            Case VyskaTonu.h
                y -= 11
            Case VyskaTonu.sc
                y += 10
            Case VyskaTonu.scis
                y += 10
                krizky = True
            Case VyskaTonu.sd
                y += 5
            Case VyskaTonu.sdis
                y += 5
                krizky = True
            Case VyskaTonu.se
                y += 0
            Case VyskaTonu.sf
                y -= 5
            Case VyskaTonu.sfis
                y -= 5
                krizky = True
            Case VyskaTonu.sg
                y -= 10
            Case VyskaTonu.sgis
                y -= 10
                krizky = True
            Case VyskaTonu.sa
                y -= 14
            Case VyskaTonu.sais
                y -= 14
                krizky = True
            Case VyskaTonu.sh
                y -= 20
        End Select

        ' Dotted durations 1.5, 3 and 6 reuse the image of the next shorter plain value and get a
        ' separate dot below.
        If delka = 1.5 Or delka = 3 Or delka = 6 Then
            tecka = True
        End If

        ' Image choice follows the durations Draw passes in: 0.5, then 1 and 1.5, then 2 and 3,
        ' then 4 and 6, and that last group has no separate up and down image.
        If ocasekNahoru Then
            If krizky Then
                If delka = 0.5 Then
                    img = My.Resources.nota_krizek_nahoru_0
                ElseIf delka < 2 Then
                    img = My.Resources.nota_krizek_nahoru_1
                ElseIf delka < 4 Then
                    img = My.Resources.nota_krizek_nahoru_2
                Else
                    img = My.Resources.nota_krizek_4
                End If
            Else
                If delka = 0.5 Then
                    img = My.Resources.nota_nahoru_0
                ElseIf delka < 2 Then
                    img = My.Resources.nota_nahoru_1
                ElseIf delka < 4 Then
                    img = My.Resources.nota_nahoru_2
                Else
                    img = My.Resources.nota_4
                End If
            End If
        Else
            If krizky Then
                If delka = 0.5 Then
                    img = My.Resources.nota_krizek_dolu_0
                ElseIf delka < 2 Then
                    img = My.Resources.nota_krizek_dolu_1
                ElseIf delka < 4 Then
                    img = My.Resources.nota_krizek_dolu_2
                Else
                    img = My.Resources.nota_krizek_4
                End If
            Else
                If delka = 0.5 Then
                    img = My.Resources.nota_dolu_0
                ElseIf delka < 2 Then
                    img = My.Resources.nota_dolu_1
                ElseIf delka < 4 Then
                    img = My.Resources.nota_dolu_2
                Else
                    img = My.Resources.nota_4
                End If
            End If
        End If

        ' Sharp images carry the sign on the left, so they are shifted before drawing; the shifts
        ' are undone afterwards so the dot and ledger lines use the head position.
        If krizky Then
            x -= 13
            If ocasekNahoru = False Then
                y -= 9
            Else
                y -= 1
            End If
        End If

        ' The 4 and 6 images need an extra vertical correction when the stem would point up.
        If delka >= 4 Then
            If krizky And ocasekNahoru Then
                y -= 8
            End If
            If ocasekNahoru = False Then
                y += 0
            Else
                y += 27
            End If
        End If

        ' Drawn at 85% of the image size.
        g.DrawImage(img, x, y, CInt(img.Width * 0.85), CInt(img.Height * 0.85))
        img.Dispose()

        If krizky Then
            x += 13
            If ocasekNahoru = False Then
                y += 9
            Else
                y += 1
            End If
        End If

        If delka >= 4 Then
            If krizky And ocasekNahoru Then
                y += 8
            End If
            If ocasekNahoru = False Then
                y -= 0
            Else
                y -= 27
            End If
        End If

        ' Dot offset depends on stem direction: 3 px above y for down stems, 27 px below it for up
        ' stems.
        If tecka Then
            If ocasekNahoru = False Then
                g.FillEllipse(Brushes.Black, x + 18, y - 3, 5, 5)
            Else
                g.FillEllipse(Brushes.Black, x + 18, y + 27, 5, 5)
            End If
        End If


        ' Pitches ordered before d get a ledger line under the head; sa, sais and sh get their own
        ' lines at other offsets.
        If vyska < VyskaTonu.d Then
            g.DrawLine(Pens.Black, x - 3, y + 32, x + 15, y + 32)
        End If

        If vyska = VyskaTonu.sa Or vyska = VyskaTonu.sais Then
            g.DrawLine(Pens.Black, x - 3, y + 5, x + 15, y + 5)
        End If

        If vyska = VyskaTonu.sh Then
            g.DrawLine(Pens.Black, x - 3, y + 11, x + 15, y + 11)
        End If

        ' Width used by this piece: 0.5 gives 30 and 6 gives 250; Draw adds these to place the
        ' next piece.
        Return 10 + 40 * delka
    End Function

End Class
