Public Class RysowanieTests
    ' Drawing state of a plain screen chart. druk0.prn is not open here (druknum1 = 0): the program's
    ' file numbers belong to its own assembly, so the record is not written from a test.
    Private Sub Ustaw()
        AktForm = 1 : lupka = False : lupa = False : drukuj = False : odkryj = "" : lw = "" : horoskop = "radix"
        grafik = False : blokujMysze = "" : orient = False : jestastro = False : bmtx = 0 : bmty = 0
        skalaX = 1 : skalaY = 1 : skalaF = 1 : grubosc = 1 : atrament = Color.Black : tlo = 1
        druknum1 = 0
    End Sub

    ' Colour: the Sun is orange and Mercury navy on a white background, yellow on navy; a square is red,
    ' the Ascendant takes the ink, and the mono background draws everything black.
    <Fact>
    Public Sub BarwyPlanetIAspektowZaleznieOdTla()
        Ustaw()
        barwa2(1) : Assert.Equal(Color.Orange.ToArgb(), barwa.ToArgb())
        barwa2(3) : Assert.Equal(Color.FromArgb(0, 0, 128).ToArgb(), barwa.ToArgb())
        barwa2(13) : Assert.Equal(Color.Black.ToArgb(), barwa.ToArgb())
        barwa1(4) : Assert.Equal(Color.FromArgb(255, 0, 0).ToArgb(), barwa.ToArgb())
        tlo = 3 : atrament = Color.White
        barwa2(1) : Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), barwa.ToArgb())
        tlo = 0
        barwa1(3) : Assert.Equal(Color.Black.ToArgb(), barwa.ToArgb())
    End Sub

    ' Line: the eraser paints a line of its width in the background colour, shifted by (7, 11) like hline.
    <Fact>
    Public Sub GumkaMalujeTlem()
        Ustaw()
        kolorTla = Color.Navy
        Using bmp As New Bitmap(100, 60), gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.White)
            hgumka(10, 20, 30, 20, 6, gr)
            Assert.Equal(Color.Navy.ToArgb(), bmp.GetPixel(27, 31).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(27, 40).ToArgb())
        End Using
    End Sub

    ' Text: 59.99999° rounds to 0°00'00" of the third sign (da, a, b, c), printed on the same row.
    <Fact>
    Public Sub PozycjaZaokraglaDoNastepnegoZnaku()
        Ustaw()
        pla = "!" & Chr(34) & "#$%&'()*+,-./01345"
        ng = "00010203040506070809101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
        hName("Arial") : hSize(9) : fontStyl = FontStyle.Regular
        x1 = 59.99999 : karet = 1
        Using bmp As New Bitmap(400, 100), gr As Graphics = Graphics.FromImage(bmp)
            hlocate(5, 1)
            drukujPozycje(3, 6, gr)
        End Using
        Assert.Equal({3, 0, 0, 0}, {CInt(da(3)), CInt(a(3)), CInt(b(3)), CInt(c(3))})
        Assert.Equal(5.0, wiersz, 3)
        Assert.True(kolumna > 5)
    End Sub

    ' Wheel: the inside of the ring is painted with the background brush around m0, n0.
    <Fact>
    Public Sub KoloZamalowaneTlem()
        Ustaw()
        kolorPedzla = Brushes.Navy : m0 = 40 : n0 = 20
        Using bmp As New Bitmap(100, 60), gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.White)
            clearKolko(15, gr)
            Assert.Equal(Color.Navy.ToArgb(), bmp.GetPixel(47, 31).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(70, 31).ToArgb())
        End Using
    End Sub

    ' godzplan for the calendar: sunrise and sunset in Warsaw on 21 June 2024 are at 02:14 and 19:01 UT.
    <Fact>
    Public Sub WschodIZachodSlonca()
        pi = 4 * Math.Atan(1.0) : pi2 = 2 * pi : q = pi / 180
        Planety.WczytajPetle() : Planety.WczytajSlonce()
        ved = False : aya = 0 : helio = False : Greenwich = True : sef(1) = 1.00004
        unic = 0 : sc = "0" : liczSekundy = False : cmp = False : skd = 0
        horoskop = "horyzont" : bw = "1" : odkryj = ""
        lm = 21.0333 : bm = 52.2167
        y = 2024 : m = 6 : d = 21 : g = 0 : f = 0
        godzplan(Nothing)
        Assert.False(ha90)
        Assert.InRange(60 * gw + fw, 134 - 4, 134 + 4)
        Assert.InRange(60 * gz + fz, 1141 - 4, 1141 + 4)
        Assert.Equal({2024, 6, 21, 0, 0}, {y, m, d, g, f})
    End Sub
End Class
