''' <summary>
''' The rules that editing and drawing rest on: lengths and pitches of Nota and Pomlka, and how a
''' length is drawn.
''' </summary>
Public Class PravidlaTests

    <Fact>
    Sub Delka_OdPulDoDesetiPoPulDobach()
        ' Lengths run from 0.5 to 10 in half steps; strings are parsed with a period as separator,
        ' and non-numbers, off-step values and values over 10 are rejected.
        Assert.Equal(2.5F, New Nota("2.5", "C").delka)
        Assert.Equal(10.0F, New Pomlka("10").delka)
        For Each d As Single In {0.5F, 10.0F}
            Assert.Equal(d, New Nota(d, 0).delka)
            Assert.Equal(d, New Pomlka(d).delka)
        Next
        For Each d As Single In {0.0F, 0.75F, 10.5F}
            Assert.ThrowsAny(Of Exception)(Function() New Nota(d, 0))
            Assert.ThrowsAny(Of Exception)(Function() New Pomlka(d))
        Next
        For Each d As String In {"abc", "0.75", "11"}
            Assert.ThrowsAny(Of Exception)(Function() New Nota(d, "C"))
            Assert.ThrowsAny(Of Exception)(Function() New Pomlka(d))
        Next
    End Sub

    <Fact>
    Sub Vyska_VelkaPismenaDoleMalaNahore()
        Assert.Equal(VyskaTonu.c, New Nota("1", "C").vyska)
        Assert.Equal(VyskaTonu.fis, New Nota("1", "Fis").vyska)
        Assert.Equal(VyskaTonu.sc, New Nota("1", "c").vyska)
        Assert.Equal(VyskaTonu.sais, New Nota("1", "ais").vyska)
        ' An empty name and "B" are rejected, as the scale names its seventh note H.
        Assert.ThrowsAny(Of Exception)(Function() New Nota("1", ""))
        Assert.ThrowsAny(Of Exception)(Function() New Nota("1", "B"))
    End Sub

    <Fact>
    Sub Draw_RozdeliDelkuNaKresliteKusy()
        Dim g = Graphics.FromImage(New Bitmap(600, 150))
        Dim pocet As Integer = 0
        ' 5 = 4 + 1, and 12 = 6 + 6; each piece is 10 + 40 * length wide.
        Assert.Equal(170 + 50, Nota.Draw(g, 0, 50, VyskaTonu.c, 5, pocet))
        ' pocet is passed by reference and only ever added to, so it reads 2 after the first call
        ' and 4 after the second.
        Assert.Equal(2, pocet)
        Assert.Equal(250 + 250, Nota.Draw(g, 0, 50, VyskaTonu.h, 12, pocet))
        Assert.Equal(4, pocet)
        ' 2.5 splits into 2 + 0.5, giving widths 90 and 30.
        Assert.Equal(90 + 30, Pomlka.Draw(g, 0, 50, 2.5))
    End Sub

    <Fact>
    Sub Pomlka_STeckouSeKresliSTeckou()
        For Each d As Single In {1.0F, 1.5F, 3.0F, 6.0F}
            Dim bmp As New Bitmap(60, 150)
            Pomlka.DrawPomlka(Graphics.FromImage(bmp), 0, 50, d)
            ' A new bitmap starts fully transparent, so any pixel with alpha above 0 in x 18 to 22
            ' and y 50 to 99 is the dot, expected for 1.5, 3 and 6 but not for 1.
            Dim tecka = Enumerable.Range(18, 5).Any(Function(x) Enumerable.Range(50, 50).Any(Function(y) bmp.GetPixel(x, y).A > 0))
            Assert.Equal(d <> 1, tecka)
        Next
    End Sub
End Class
