Public Class PozycjeTests

    Private Sub Ustaw()
        pi = 4 * Math.Atan(1.0) : pi2 = 2 * pi : q = pi / 180
        Planety.WczytajPetle() : Planety.WczytajSlonce() : Planety.WczytajKsiezyc() : Planety.WczytajMerkurego()
        Planety.WczytajWenus() : Planety.WczytajMarsa() : Planety.WczytajJowisza() : Planety.WczytajSaturna()
        Planety.WczytajUrana() : Planety.WczytajNeptuna() : Planety.WczytajPlutona()
        ved = False : aya = 0 : helio = False : unic = 0 : sc = "0" : liczSekundy = False : Greenwich = True
        sef(1) = 1.00004 : sef(8) = 29.45772
        y = 2000
    End Sub

    ' Meeus, Astronomical Algorithms, example 25.b: 1992 October 13.0 TD, apparent longitude of the
    ' Sun 199°54'21.818".
    <Fact>
    Public Sub SlonceWedlugPrzykladuMeeusa()
        Ustaw()
        jd = 2448908.5
        Proced.pozycje2(1, 0)
        Assert.InRange(s(1), 199.906061 - 0.001, 199.906061 + 0.001)
    End Sub

    ' Meeus, example 47.a: 1992 April 12.0 TD, apparent longitude of the Moon 133.167265°, latitude
    ' -3.229126°.
    <Fact>
    Public Sub KsiezycWedlugPrzykladuMeeusa()
        Ustaw()
        jd = 2448724.5
        Proced.pozycje2(2, 0)
        Assert.InRange(s(2), 133.167265 - 0.001, 133.167265 + 0.001)
        Assert.InRange(va(2), -3.229126 - 0.001, -3.229126 + 0.001)
    End Sub

    ' Jupiter on 2010 January 1.0 TD against Kepler orbits from the J2000 mean elements of Standish
    ' (JPL, 1800-2050), precessed to the date: the elements are good to about 0.1°.
    <Fact>
    Public Sub JowiszZgodnyZOrbitaKeplera()
        Ustaw()
        jd = 2455197.5
        Proced.pozycje2(7, 0)
        Dim t As Double = (jd - 2451545) / 36525
        Dim ziemia = Orbita(1.00000261, 0.00000562, 0.01671123, -0.00004392, -0.00001531, -0.01294668,
                            100.46457166, 35999.37244981, 102.93768193, 0.32327364, 0, 0, t)
        Dim jowisz = Orbita(5.202887, -0.00011607, 0.04838624, -0.00013253, 1.30439695, -0.00183714,
                            34.39644051, 3034.74612775, 14.72847983, 0.21252668, 100.47390909, 0.20469106, t)
        Dim dl As Double = Math.Atan2(jowisz(1) - ziemia(1), jowisz(0) - ziemia(0)) * 180 / Math.PI
        dl = dl + 5029.0966 * t / 3600
        dl = dl - 360 * Math.Floor(dl / 360)
        Assert.InRange(s(7), dl - 0.2, dl + 0.2)
    End Sub

    ' Heliocentric ecliptic J2000 position of a Kepler orbit for t centuries from J2000.
    Private Function Orbita(a0 As Double, da As Double, e0 As Double, de As Double, i0 As Double, di As Double,
                            l0 As Double, dl As Double, p0 As Double, dp As Double, w0 As Double, dw As Double,
                            t As Double) As Double()
        Dim r As Double = Math.PI / 180
        Dim a As Double = a0 + da * t, e As Double = e0 + de * t, nach As Double = (i0 + di * t) * r
        Dim wezel As Double = (w0 + dw * t) * r, peryh As Double = (p0 + dp * t) * r
        Dim arg As Double = peryh - wezel
        Dim an As Double = ((l0 + dl * t) * r - peryh) Mod (2 * Math.PI)
        Dim ea As Double = an
        For n As Integer = 1 To 30
            ea = an + e * Math.Sin(ea)
        Next
        Dim xp As Double = a * (Math.Cos(ea) - e), yp As Double = a * Math.Sqrt(1 - e * e) * Math.Sin(ea)
        Return {(Math.Cos(arg) * Math.Cos(wezel) - Math.Sin(arg) * Math.Sin(wezel) * Math.Cos(nach)) * xp -
                    (Math.Sin(arg) * Math.Cos(wezel) + Math.Cos(arg) * Math.Sin(wezel) * Math.Cos(nach)) * yp,
                (Math.Cos(arg) * Math.Sin(wezel) + Math.Sin(arg) * Math.Cos(wezel) * Math.Cos(nach)) * xp +
                    (Math.Cos(arg) * Math.Cos(wezel) * Math.Cos(nach) - Math.Sin(arg) * Math.Sin(wezel)) * yp}
    End Function

    ' Placidus cusps for RAMC 123.4°, latitude 51.5°N, obliquity 23.44°, checked by bisection on
    ' the definition: a cusp's right ascension lies RAMC + part of the semi-arc of its own
    ' declination (1/3 and 2/3 of the day arc for 11 and 12, 60 + 2/3 and 120 + 1/3 for 2 and 3).
    <Fact>
    Public Sub DomyPlacidusaZDefinicji()
        Ustaw()
        lc = 123.4 : bm = 51.5 : ekl = 23.44 : eps = ekl * q
        sd = "Placidus" : lw = "r" : bezdom = "n" : aw = ""
        Proced.domy("")
        Assert.InRange(x(11), Wierzcholek(1 / 3, 0) - 0.001, Wierzcholek(1 / 3, 0) + 0.001)
        Assert.InRange(x(12), Wierzcholek(2 / 3, 0) - 0.001, Wierzcholek(2 / 3, 0) + 0.001)
        Assert.InRange(x(2), Wierzcholek(2 / 3, 60) - 0.001, Wierzcholek(2 / 3, 60) + 0.001)
        Assert.InRange(x(3), Wierzcholek(1 / 3, 120) - 0.001, Wierzcholek(1 / 3, 120) + 0.001)
    End Sub

    ' Alcabitius cusps from an ascendant of 350° and a midheaven of 260°: the thirds of the arcs run
    ' past 0° Aries and are taken round the circle like every other system's cusps.
    <Fact>
    Public Sub DomyAlcabitiusaPrzezPunktBarana()
        Ustaw()
        sd = "Alcabitius" : lw = "r" : bezdom = "n" : aw = "" : ved = False
        x(1) = 350 : x(10) = 260
        Proced.domy("anelek")
        Assert.Equal({20.0, 50.0, 290.0, 320.0}, {x(2), x(3), x(11), x(12)})
    End Sub

    Private Function Wierzcholek(czesc As Double, baza As Double) As Double
        Dim r As Double = Math.PI / 180
        Dim fn = Function(dl As Double) As Double
                     Dim ra As Double = Math.Atan2(Math.Sin(dl * r) * Math.Cos(23.44 * r), Math.Cos(dl * r)) / r
                     Dim dek As Double = Math.Asin(Math.Sin(23.44 * r) * Math.Sin(dl * r))
                     Dim luk As Double = Math.Acos(-Math.Tan(51.5 * r) * Math.Tan(dek)) / r
                     Dim wynik As Double = ra - 123.4 - baza - czesc * luk
                     Return wynik - 360 * Math.Floor((wynik + 180) / 360)
                 End Function
        Dim a As Double = 0
        While Not (Math.Sign(fn(a)) <> Math.Sign(fn(a + 0.25)) And Math.Abs(fn(a)) < 30)
            a += 0.25
        End While
        Dim b As Double = a + 0.25
        For n As Integer = 1 To 60
            If Math.Sign(fn((a + b) / 2)) = Math.Sign(fn(a)) Then a = (a + b) / 2 Else b = (a + b) / 2
        Next
        Return (a + b) / 2
    End Function

    ' pozycje("") compares today's positions with yesterday's: Saturn was retrograde on
    ' 16 October 2000 (from 12 August to 25 December), Jupiter was direct in early January 2010.
    <Fact>
    Public Sub PozycjeOznaczajaRetrogradacje()
        Ustaw()
        horoskop = "radix" : iDruk(15) = 0
        jd = 2451833.5
        Proced.pozycje("")
        Assert.Equal(CByte(1), ka(8))
        jd = 2455197.5
        Proced.pozycje("")
        Assert.Equal(CByte(0), ka(7))
    End Sub

    ' Secondary progression: one day after birth for each year of life. Born 2.1.1970 12:00 UT, at
    ' 2.1.2000 12:00 (10957 days, 29.9986 years) the progressed moment is 1.2.1970 11:58 UT; the
    ' table date is kept in ypro..fpro.
    <Fact>
    Public Sub ProgresjaSekundarnaDzienZaRok()
        Ustaw()
        y = 1970 : m = 1 : d = 2 : g = 12 : f = 0 : skd = 0
        datajul() : gdwa() : uni()
        jdA = jd
        horoskop = "progrOkresSek"
        y = 2000 : m = 1 : d = 2 : g = 12 : f = 0
        Proced.progresje()
        Assert.Equal({1970, 2, 1, 11, 58}, {y, m, d, g, f})
        Assert.Equal({2000, 1, 2, 12, 0}, {CInt(ypro), mpro, dpro, gpro, fpro})
    End Sub

    ' Annual profection: the ascendant moves one sign a year. Asc 10° Aries, age 30 gives house 7,
    ' Libra, ruled by Venus; age 34 gives house 11, Aquarius, ruled in the traditional scheme by
    ' Saturn (its second sign).
    <Fact>
    Public Sub ProfekcjaWladcaRoku()
        Ustaw()
        iDruk(9) = 0 : Planety.WczytajWladztwo()
        planetyy = "Słońce KsiężycMerkuryWenus  Mars   Ceres  Jowisz Saturn Uran   Neptun Pluton Eris   Asc    MC     Węzeł NLilith Chiron Węzeł S"
        yyA = 1970 : xA(1) = 10
        ysol = 2000 : Proced.profekcja()
        Assert.Equal({7S, 4S}, {domprof, CShort(plaProf)})
        Assert.Equal("Wenus", planetaProf)
        ysol = 2004 : Proced.profekcja()
        Assert.Equal({11S, 8S}, {domprof, CShort(plaProf)})
        Assert.Equal("Saturn", planetaProf)
    End Sub

    ' konplan finds the Sun's ingress into Libra after 1.9.2000: the September equinox of 2000 fell
    ' on 22.9.2000 at 17:27 UT (the time comes back in UT with Greenwich set).
    <Fact>
    Public Sub IngresSlonca()
        Ustaw()
        horoskop = "kalendarz" : unic = 1
        y = 2000 : m = 9 : d = 1 : g = 0 : f = 0
        czasgw()
        kszu = 1 : lszu = 7 : ebad = 1
        Proced.konplan("konplaelekt")
        Assert.Equal({2000, 9, 22, 17}, {y, m, d, g})
        Assert.InRange(f, 26, 29)
    End Sub
End Class
