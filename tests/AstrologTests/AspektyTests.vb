Public Class AspektyTests

    ' Standard orbs from standard.dat, read by zakres() from its copy zakres.dat (as at start-up), and a
    ' plain screen page; no positions (1000) until a test sets them.
    Private Sub Ustaw()
        FileCopy(Application.StartupPath & "\standard.dat", Application.StartupPath & "\zakres.dat")
        wh = 0 : zakres()
        horoskop = "radix" : lw = "r" : typ = 1 : aspdom = False : bezdom1 = "n" : bezdom2 = "n" : yy1 = 2000 : yy2 = 2000
        For i As Short = 1 To 27 : s1(i) = 1000 : w1(i) = 1000 : s2(i) = 1000 : Next
        AktForm = 1 : lupka = False : drukuj = False : orient = False : druknum1 = 0 : skalaX = 1 : skalaY = 1 : skalaF = 1
        atrament = Color.Black : tlo = 1 : kolor = 1 : kolAsp = False : grubosc = 1 : hName("Arial") : hSize(9) : fontStyl = FontStyle.Regular
        wysCer = True : wysEri = True : wysChi = True : wysCzK = True : wysVtx = False : wysPkt = False
        pla = "!" & Chr(34) & "#$%&'()*+,-./01345" : kk = "CDEFGHILNOMPJQK"
        ng = "00010203040506070809101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
    End Sub

    ' The Sun-Mars trine with its standard orb: exact (and applying, orb 0), just inside and just outside.
    <Fact>
    Public Sub TrygonWObrebieStandardowegoOrbu()
        Ustaw()
        Dim orb As Double = zasp(0, 5, 1, 5)
        Assert.True(orb > 0.2)
        s1(1) = 10 : w1(1) = 9 : s1(5) = 130 : w1(5) = 129.5
        aspekty()
        Assert.Equal({5, 5, 0, 1}, {CInt(av(5, 1)), CInt(av(1, 5)), CInt(ay(5, 1)), CInt(gr(5, 1))})
        s1(5) = 130 + orb - 0.1
        aspekty()
        Assert.Equal(5, CInt(av(5, 1)))
        s1(5) = 130 + orb + 0.1
        aspekty()
        Assert.NotEqual(5, CInt(av(5, 1)))
    End Sub

    ' Transiting Sun at 10° over a radix Sun at 130° and Mars at 250° in trine: the transit table (trapro,
    ' the cross aspects of trapor) lists both trines, and the transit figure search finds one grand trine.
    <Fact>
    Public Sub WielkiTrygonTranzytowy()
        Ustaw()
        s1(1) = 130 : s1(5) = 250
        aspekty()
        For i As Short = 1 To 20 : For j As Short = 1 To 20 : avrad(i, j) = av(i, j) : Next : Next
        For i As Short = 1 To 20 : s2(i) = s1(i) : s1(i) = 1000 : Next
        s1(1) = 10 : w1(1) = 9
        typ = 2 : wh = 3 : horoskop = "tranzyty" : nieradix = "Tranzyty" : nieradixA = "Radix" : tpd = 1
        For i As Short = 1 To 20 : WybranaPlaneta(1, i) = True : Next
        Using bmp As New Bitmap(700, 1000), gr As Graphics = Graphics.FromImage(bmp)
            trapro(gr)
        End Using
        Assert.Equal(" 1 1 1 5", trasp(5))
        horoskop = "figuryTranzyt"
        For i As Short = 0 To 23 : chkFigura_fig(i) = (i = 6) : Next
        For i As Short = 1 To 18 : chkPlaneta_fig(i) = True : Next
        figAMC = True : figWez = True : figCzK = True : figChi = True
        Using bmp As New Bitmap(700, 1000), gr As Graphics = Graphics.FromImage(bmp)
            FiguryTranzytoweDuze(gr)
        End Using
        Assert.Equal(1, CInt(lp))
        Assert.Equal({"wielki trygon", " 1", " 1 5"}, {figpla(1), figtra(1), figrad(1)})
    End Sub

    ' A dispositor cycle Sun-Moon-Mercury where only the Moon rules more planets, one of them through a
    ' further ruler: the Moon is turned to the bottom place 1 of the drawing, and the place the far
    ' planet hangs from turns with it.
    <Fact>
    Public Sub CyklDyspozytorowObracaGalazNaDol()
        ng = "00010203040506070809101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
        wyraz3 = "010203" : wyraz4 = "010" : wyraz1 = "02" : ilepo(1) = 1
        num1 = 1 : num2 = 0
        cyklujPlanete()
        BadajDowieszki(1)
        Assert.Equal({"020301", "100", "01"}, {wyraz3, wyraz4, wyraz5})
    End Sub

    ' The orbs of the extra points 19 to 24 are copies of the planets' ones in every layer of the chart
    ' kinds, not only in the layer wh of the start; standardZakres, the start's fallback, opens
    ' standard.dat itself and reads it.
    <Fact>
    Public Sub ZakresyWypelniajaWszystkieWarstwy()
        Ustaw()
        For warstwa As Short = 0 To 4
            Assert.NotEqual(0, CInt(zasp(warstwa, 19, 2, 1)))
            Assert.Equal({zasp(warstwa, 13, 2, 1), zasp(warstwa, 14, 2, 1)}, {zasp(warstwa, 19, 2, 1), zasp(warstwa, 24, 2, 1)})
        Next
        Dim orb As Byte = zasp(2, 5, 1, 5)
        zasp(2, 5, 1, 5) = 0 : wyraz = ""
        Komunikaty.Odpowiadaj()
        standardZakres()
        Assert.Equal(orb, zasp(2, 5, 1, 5))
        Assert.Contains(Komunikaty.Teksty, Function(t) t.Contains("Wczytany został standardowy zakres oddziaływania aspektów"))
    End Sub

    ' Small transit figures: a devil's finger of two transits at 90° and 135° from one radix planet (so
    ' 135° apart), and a hard rectangle of two transits in opposition over two radix planets in
    ' opposition, each found once with its own planets.
    <Fact>
    Public Sub PalecDiablaITwardyProstokatTranzytowe()
        Ustaw()
        horoskop = "figuryTranzyt" : gFlag = 0 : li = 0
        For i As Short = 1 To 27 : For j As Short = 1 To 27 : av(i, j) = 0 : avrad(i, j) = 0 : avtra(i, j) = 0 : Next : Next
        For Each przypadek In {New With {.fig = {14}, .listy = {4, 15}, .wpisy = {" 1 3", " 2 3"}, .tr = 15, .rad = 0, .wynik = {"palec diabła", " 1 2", " 3"}},
                               New With {.fig = {22, 23}, .listy = {15, 13}, .wpisy = {" 1 3 2 4", " 2 3 1 4"}, .tr = 7, .rad = 7, .wynik = {"twardy prostokąt", " 1 2", " 3 4"}}}
            For i As Short = 0 To 23 : chkFigura_fig(i) = przypadek.fig.Contains(i) : Next
            For i As Short = 1 To 18 : trasp(i) = "" : Next
            trasp(przypadek.listy(0)) = przypadek.wpisy(0) : trasp(przypadek.listy(1)) = przypadek.wpisy(1)
            av(1, 2) = przypadek.tr : av(2, 1) = przypadek.tr : avrad(3, 4) = przypadek.rad : avrad(4, 3) = przypadek.rad
            lp = 0
            Using bmp As New Bitmap(700, 1000), gr As Graphics = Graphics.FromImage(bmp)
                FiguryTranzytoweMale(gr)
            End Using
            Assert.Equal(1, CInt(lp))
            Assert.Equal(przypadek.wynik, {figpla(1), figtra(1), figrad(1)})
        Next
    End Sub
End Class
