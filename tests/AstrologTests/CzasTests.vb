Public Class CzasTests

    Private Sub Ustaw(rok As Integer, mies As Integer, dzien As Integer, godz As Integer, minuty As Integer)
        y = rok : m = mies : d = dzien : g = godz : f = minuty : skd = 0
        sc = "0" : unic = 0 : liczSekundy = False
        q = Math.PI / 180
    End Sub

    ' J2000.0 (1.1.2000 12:00 UT) is JD 2451545.0: datajul gives the day at 0h and gdwa adds the hour.
    ' datakal(1) turns it back into the same date and time.
    <Fact>
    Public Sub DzienJulianskiJ2000IOdwrotnie()
        Ustaw(2000, 1, 1, 12, 0)
        datajul()
        Assert.Equal(2451544.5, jd)
        gdwa()
        Assert.Equal(2451545.0, jd)

        Ustaw(1, 1, 1, 0, 0)
        jd = 2451545.0
        datakal(1)
        Assert.Equal({2000, 1, 1, 12, 0}, {y, m, d, g, f})
    End Sub

    ' Before 15.10.1582 the Julian calendar holds: 27.1.333 at 12h is JD 1842713.0, and 4.10.1582 is
    ' followed by 15.10.1582 one day later.
    <Fact>
    Public Sub KalendarzJulianskiDo1582()
        Ustaw(333, 1, 27, 0, 0)
        datajul()
        Assert.Equal(1842712.5, jd)
        jd = 1842713.0
        datakal(1)
        Assert.Equal({333, 1, 27, 12}, {y, m, d, g})

        Ustaw(1582, 10, 4, 0, 0)
        datajul()
        Dim jd4 As Double = jd
        Ustaw(1582, 10, 15, 0, 0)
        datajul()
        Assert.Equal(1.0, jd - jd4)
    End Sub

    ' A time rounded up to 24:00 carries into the next day, here over 29 February into March.
    <Fact>
    Public Sub DatakalZaokraglaIPrzenosiNaNastepnyDzien()
        Ustaw(1, 1, 1, 0, 0)
        jd = 2451604.5 - 10 / 86400
        datakal(1)
        Assert.Equal({2000, 3, 1, 0, 0}, {y, m, d, g, f})
    End Sub

    ' One minute more carries over the month end and one hour more over the year end.
    <Fact>
    Public Sub PrzeniesieniaPrzezKoniecMiesiacaIRoku()
        Ustaw(2023, 1, 31, 23, 59)
        f = f + 1 : badf() : badg() : badd()
        Assert.Equal({2023, 2, 1, 0, 0}, {y, m, d, g, f})

        Ustaw(1999, 12, 31, 23, 0)
        g = g + 1 : badg() : badd()
        Assert.Equal({2000, 1, 1, 0}, {y, m, d, g})

        Ustaw(2024, 1, 1, 0, 0)
        g = g - 1 : badg() : badd()
        Assert.Equal({2023, 12, 31, 23}, {y, m, d, g})
    End Sub

    ' 29 February exists in 2000 and 2024 (and in the Julian year 1500), but not in 1900.
    <Fact>
    Public Sub DwudziestyDziewiatyLutego()
        Ustaw(2000, 2, 29, 0, 0) : badd()
        Assert.Equal({2000, 2, 29}, {y, m, d})
        Ustaw(1900, 2, 29, 0, 0) : badd()
        Assert.Equal({1900, 3, 1}, {y, m, d})
        Ustaw(1500, 2, 29, 0, 0) : badd()
        Assert.Equal({1500, 2, 29}, {y, m, d})
        Ustaw(2024, 3, 0, 0, 0) : badd()
        Assert.Equal({2024, 2, 29}, {y, m, d})
    End Sub

    ' Meeus, Astronomical Algorithms, example 12.b: on 10.4.1987 at 19:21:00 UT the mean sidereal time at
    ' Greenwich is 128.7378734 degrees; example 12.a gives the nutation term -0.2317 s (-0.000965 degrees)
    ' for that day. At 21 degrees east the apparent local sidereal time is therefore 149.736908 degrees.
    <Fact>
    Public Sub CzasGwiazdowy()
        Ustaw(1987, 4, 10, 19, 21)
        lm = 21
        czasgw()
        Assert.InRange(lc, 149.7368, 149.737)
        Assert.InRange(lg, 149.7368 / 15, 149.737 / 15)
    End Sub

    ' Delta T at J2000.0 is about 63.8 s and nearly zero around 1900 (-2.8 s); the mean obliquity at
    ' J2000.0 is 23°26'21.448".
    <Fact>
    Public Sub DeltaTINachylenieEkliptyki()
        jd = 2451545.0 : dete()
        Assert.InRange(dte * 86400, 63.5, 64.2)
        jd = 2415020.5 : dete()
        Assert.InRange(dte * 86400, -3.2, -2.4)

        q = Math.PI / 180 : tn = 0 : dee = 0
        epsylon()
        Assert.Equal(23.4392911, ekl, 7)
        Assert.Equal(ekl * Math.PI / 180, eps, 12)
    End Sub

    ' databiez holds the date and time shown in the menus, dzienbiez the date; years before 1 are BC.
    <Fact>
    Public Sub DataBiezacaDoMenu()
        ng = String.Concat(Enumerable.Range(0, 100).Select(Function(i) i.ToString("00")))
        nd = String.Concat(Enumerable.Range(0, 100).Select(Function(i) i.ToString().PadLeft(2)))
        Ustaw(2000, 3, 5, 7, 4)
        datybiez()
        Assert.Equal("5.03.2000  07:04", databiez)
        Assert.Equal("5.03.2000", dzienbiez)
        Ustaw(-43, 3, 15, 12, 0)
        datybiez()
        Assert.Equal("15.03.44 p.n.e.  12:00", databiez)
    End Sub

    ' A saved solar eclipse keeps its kind (lk) in dataplik; 1 is annular.
    <Fact>
    Public Sub RodzajZacmieniaZDataplik()
        nieradix = "Zaćmienie Słońca" : dataplik = "1"
        OkreślDataplik()
        Assert.Equal("obrączkowe", wyraz)
    End Sub

    ' bazka becomes the number of the current list spistemat(0) among spistemat(1 .. spistem).
    <Fact>
    Public Sub NumerBiezacegoSpisu()
        Dim zapis As String() = CType(spistemat.Clone(), String()), ile As Byte = spistem
        spistem = 3
        spistemat(1) = "osoby" : spistemat(2) = "zbiorczy" : spistemat(3) = "znani"
        spistemat(0) = "zbiorczy"
        OkreślZmianę()
        spistemat = zapis : spistem = ile
        Assert.Equal(2S, bazka)
    End Sub

End Class
