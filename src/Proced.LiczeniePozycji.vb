Partial Module Proced

    ''' <summary>
    ''' Rektascensja x1 (w stopniach) punktu ekliptyki zamieniona na jego długość ekliptyczną y1,
    ''' w tej samej ćwiartce co x1. Używa nachylenia ekliptyki ekl.
    ''' </summary>
    Public Sub astwer()
        x1 = x1 - 360 * Int(x1 / 360)
        If x1 = 90 Or x1 = 270 Then
            y1 = x1
        Else
            y1 = Math.Atan(Math.Tan(x1 * q) / Math.Cos(ekl * q)) / q
            ' Atan daje -90..90, więc dla x1 od 90 do 270 dodajemy 180.
            If Int(x1 / 90) = 1 Or Int(x1 / 90) = 2 Then y1 = y1 + 180
            y1 = y1 - 360 * Int(y1 / 360)
        End If
    End Sub

    ''' <summary>
    ''' Wierzchołek domu i systemu Placidusa. domy ustawia przed wywołaniem: y1 - rektascensję
    ''' startową, b3 - 0 dla domów 11 i 12, 180 dla domów 2 i 3, b4 - -1 lub 1, fd - 3 lub 1,5 (część
    ''' łuku półdziennego lub północnego). Rektascensja jest poprawiana kolejnymi przybliżeniami,
    ''' a na końcu zamieniana w długość ekliptyczną x(i).
    ''' </summary>
    Public Sub doliczPlacidusa()
        Dim n As Short
        Dim xs As Double
        For n = 1 To 10
            ' Dla domów 11 i 12 xs jest łukiem półdziennym punktu, dla domów 2 i 3 północnym.
            xs = b4 * Math.Sin(y1 * q) * Math.Tan(ekl * q) * Math.Tan(bm * q)
            xs = Math.Acos(xs) / q
            y1 = lc + b3 - b4 * xs / fd
        Next n
        x1 = y1
        astwer()
        x(i) = y1
    End Sub

    ''' <summary>
    ''' Księżyc dla chwili v (dni od JD 2451545.0, czas efemeryd): z(2) i s(2) - długość pozorna,
    ''' va(2) - szerokość, R(2) - odległość w km. Szeregi okresowe z tablic tabksie wczytanych przez
    ''' WczytajKsiezyc: wiersze 1-60 dla długości, 61-120 dla szerokości, 121-180 dla odległości.
    ''' </summary>
    Public Sub ksiezyc()
        Dim lk, dk, mk, mk1, fk, a1, a2, a3, ek, sl, sb, sr, kat As Double
        Dim n As Short

        tn = v / 36525
        ' Średnia długość Księżyca, elongacja, anomalie Słońca i Księżyca, argument szerokości.
        lk = 218.3164477 + 481267.88123421 * tn - 0.0015786 * tn ^ 2 + tn ^ 3 / 538841 - tn ^ 4 / 65194000
        dk = 297.8501921 + 445267.1114034 * tn - 0.0018819 * tn ^ 2 + tn ^ 3 / 545868 - tn ^ 4 / 113065000
        mk = 357.5291092 + 35999.0502909 * tn - 0.0001536 * tn ^ 2 + tn ^ 3 / 24490000
        mk1 = 134.9633964 + 477198.8675055 * tn + 0.0087414 * tn ^ 2 + tn ^ 3 / 69699 - tn ^ 4 / 14712000
        fk = 93.272095 + 483202.0175233 * tn - 0.0036539 * tn ^ 2 - tn ^ 3 / 3526000 + tn ^ 4 / 863310000
        lk = lk - 360 * Int(lk / 360)
        dk = dk - 360 * Int(dk / 360)
        mk = mk - 360 * Int(mk / 360)
        mk1 = mk1 - 360 * Int(mk1 / 360)
        fk = fk - 360 * Int(fk / 360)
        a1 = 119.75 + 131.849 * tn
        a2 = 53.09 + 479264.29 * tn
        a3 = 313.45 + 481266.484 * tn
        ' Wyrazy z anomalią Słońca mnożone są przez ek dla M = ±1 i przez ek^2 dla M = ±2.
        ek = 1 - 0.002516 * tn - 0.0000074 * tn ^ 2

        sl = 0 : sb = 0 : sr = 0
        For n = 1 To 60
            kat = (tabksie1(n) * dk + tabksie2(n) * mk + tabksie3(n) * mk1 + tabksie4(n) * fk) * q
            sl = sl + tabksie5(n) * ek ^ Math.Abs(tabksie2(n)) * Math.Sin(kat)
            kat = (tabksie1(n + 60) * dk + tabksie2(n + 60) * mk + tabksie3(n + 60) * mk1 + tabksie4(n + 60) * fk) * q
            sb = sb + tabksie5(n + 60) * ek ^ Math.Abs(tabksie2(n + 60)) * Math.Sin(kat)
            kat = (tabksie1(n + 120) * dk + tabksie2(n + 120) * mk + tabksie3(n + 120) * mk1 + tabksie4(n + 120) * fk) * q
            sr = sr + tabksie5(n + 120) * ek ^ Math.Abs(tabksie2(n + 120)) * Math.Cos(kat)
        Next n
        ' Wyrazy addytywne (Wenus, Jowisz, spłaszczenie Ziemi).
        sl = sl + 3958 * Math.Sin(a1 * q) + 1962 * Math.Sin((lk - fk) * q) + 318 * Math.Sin(a2 * q)
        sb = sb - 2235 * Math.Sin(lk * q) + 382 * Math.Sin(a3 * q) + 175 * Math.Sin((a1 - fk) * q) _
            + 175 * Math.Sin((a1 + fk) * q) + 127 * Math.Sin((lk - mk1) * q) - 115 * Math.Sin((lk + mk1) * q)

        z(2) = lk + sl / 1000000
        va(2) = sb / 1000000
        R(2) = 385000.56 + sr / 1000
        nutacja()
        epsylon()
        ' Nutacja w długości (w sekundach łuku) daje długość pozorną.
        z(2) = z(2) + dksi / 3600
        z(2) = z(2) - 360 * Int(z(2) / 360)
        s(2) = z(2)
    End Sub

    ''' <summary>
    ''' Pozycja jednego obiektu nr na chwilę jd - wstecz (dni). Wynik trafia do s(nr) dla wstecz = 0,
    ''' a do w(nr) (pozycja wczorajsza) dla innych wartości; jd, v i tn wracają potem do chwili jd.
    ''' 1000 oznacza brak pozycji: Pluton poza latami -1..2499, planetoidy 6, 12 i 17.
    ''' </summary>
    Public Sub pozycje2(ByVal nr As Short, ByVal wstecz As Short)
        Dim jdz, dl As Double
        jdz = jd
        jd = jdz - wstecz
        v = jd - 2451545
        tn = v / 36525
        If nr = 1 Then
            slonce()
            dl = s(1)
        ElseIf nr = 2 Then
            ksiezyc()
            dl = s(2)
        ElseIf nr = 6 Or nr = 12 Or nr = 17 Or nr = 11 And (y < -1 Or y >= 2500) Then
            ' Ceres, Eris i Chiron nie mają szeregów w tablicach programu.
            dl = 1000
        ElseIf nr < 13 Then
            ' Planety liczone są względem Ziemi, którą wyznacza slonce() na tę samą chwilę.
            slonce()
            WczytWspPlanet(CByte(nr))
            dl = s(nr)
        ElseIf nr = 13 Then
            dl = x(1)
        ElseIf nr = 14 Then
            dl = x(10)
        ElseIf nr = 15 Or nr = 18 Then
            wezel()
            dl = omd - 180 * (nr = 18)
        ElseIf nr = 16 Then
            ' Lilith (Czarny Księżyc): średnie apogeum Księżyca, perygeum + 180.
            dl = 83.3532465 + 4069.0137287 * tn - 0.01032 * tn ^ 2 - tn ^ 3 / 80053 + tn ^ 4 / 18999000 + 180
        End If
        If dl < 1000 Then
            If ved And nr <> 13 And nr <> 14 Then dl = dl - aya
            dl = dl - 360 * Int(dl / 360)
        End If
        If wstecz = 0 Then s(nr) = dl Else w(nr) = dl
        jd = jdz
        v = jd - 2451545
        tn = v / 36525
    End Sub

    ''' <summary>
    ''' Pozycje horoskopu na chwilę jd (po czasgw i domy): s(1..18), osie i wierzchołki s(13), s(14),
    ''' s(21..24), Punkt Szczęścia s(20), a poza trybem "pozy" także pozycje wczorajsze w() i znaczniki
    ''' retrogradacji ka().
    ''' </summary>
    Public Sub pozycje(ByVal parametr As String)
        Dim nr As Short
        If parametr <> "pozy" Then
            For nr = 1 To 18
                pozycje2(nr, 1)
            Next nr
        End If
        For nr = 1 To 18
            pozycje2(nr, 0)
        Next nr
        If parametr <> "pozy" Then
            For nr = 3 To 18
                retrograd(nr)
            Next nr
        End If
        s(21) = x(2) : s(22) = x(3) : s(23) = x(11) : s(24) = x(12)
        ' Punkt Szczęścia jak w kontakt: wzór dzienny lub nocny według dn.
        s(20) = s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360)
        If dn = 45 And s(20) > 0 And s(20) < 180 Then
            s(20) = s(13) + s(1) - s(2)
        Else
            s(20) = s(13) + s(2) - s(1)
        End If
        s(20) = s(20) - 360 * Int(s(20) / 360)
    End Sub

    ''' <summary>
    ''' Pozycje do tabel okresowych i kalendarza na chwilę jd: tylko obiekty z pewu(nr), pozostałe
    ''' dostają 1000. Liczone są też pozycje wczorajsze i retrogradacja ka().
    ''' </summary>
    Public Sub pozycjeTab(ByVal parametr As String)
        Dim nr As Short
        For nr = 1 To 17
            If pewu(nr) Then pozycje2(nr, 1)
        Next nr
        For nr = 1 To 17
            If pewu(nr) Then
                pozycje2(nr, 0)
                retrograd(nr)
            Else
                s(nr) = 1000
            End If
        Next nr
    End Sub

    ''' <summary>
    ''' Pozycje do tranzytów graficznych na chwilę jd: obiekty z pewu i obiekt pew przy pw = 1,
    ''' pozostałe dostają 1000. Deklinacje Słońca i Księżyca trafiają do ygrek(1) i ygrek(2), planet
    ''' liczy je WczytWspPlanet.
    ''' </summary>
    Public Sub pozycjeGraf()
        Dim nr As Short
        For nr = 1 To 17
            If pewu(nr) Or pw = 1 And nr = pew Then
                pozycje2(nr, 0)
                If nr < 3 Then
                    ygrek(nr) = Math.Sin(va(nr) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(nr) * q) * Math.Sin(z(nr) * q)
                    ygrek(nr) = Math.Atan(ygrek(nr) / Math.Sqrt(1 - ygrek(nr) * ygrek(nr))) / q
                End If
            Else
                s(nr) = 1000
            End If
        Next nr
    End Sub

    ''' <summary>
    ''' Progresje okresowe. Zapamiętuje bieżącą datę tabeli w ypro..skdpro (wołający ją przywraca).
    ''' Dla "tranzOkresDyr" daje w s(1..17) dyrekcje radixu sA o iws stopni na rok życia, w innym
    ''' przypadku ustawia y, m, d, g, f na datę progresji sekundarnej (czas uniwersalny): jeden dzień
    ''' po urodzeniu za każdy rok życia.
    ''' </summary>
    Public Sub progresje()
        Dim lata As Double
        Dim nr As Short
        ypro = y : mpro = m : dpro = d : gpro = g : fpro = f : skdpro = skd
        datajul()
        gdwa()
        uni()
        lata = (jd - jdA) / 365.25
        If horoskop = "tranzOkresDyr" Then
            For nr = 1 To 17
                If sA(nr) < 1000 Then
                    s(nr) = sA(nr) + iws * lata
                    s(nr) = s(nr) - 360 * Int(s(nr) / 360)
                Else
                    s(nr) = 1000
                End If
            Next nr
        Else
            jd = jdA + lata
            If unic = 1 Then dete()
            datakal(1)
        End If
    End Sub

    ''' <summary>
    ''' Profekcja roczna dla roku ysol: domprof - dom profekcyjny (1 w roku urodzenia, o jeden dalej
    ''' co rok), plaProf i planetaProf - władca znaku, na który przesunął się ascendent radixu xA(1).
    ''' Władców podaje tablica ds (WczytajWladztwo), najpierw pierwsi, potem drudzy.
    ''' </summary>
    Public Sub profekcja()
        Dim lata, znakProf, nr As Short
        lata = ysol - yyA
        domprof = lata - 12 * Int(lata / 12) + 1
        znakProf = Int(xA(1) / 30) + domprof
        znakProf = znakProf - 12 * Int((znakProf - 1) / 12)
        plaProf = 0
        For nr = 1 To 12
            If ds(1, nr) = znakProf Then plaProf = nr : Exit For
        Next nr
        If plaProf = 0 Then
            For nr = 1 To 12
                If ds(2, nr) = znakProf Then plaProf = nr : Exit For
            Next nr
        End If
        If plaProf > 0 Then planetaProf = Trim(Mid(planetyy, 7 * plaProf - 6, 7)) Else planetaProf = ""
    End Sub

    ''' <summary>
    ''' Szuka od chwili jd (naprzód przy ebad = 1) momentu, w którym obiekt kszu wchodzi w znak lszu
    ''' ("kalendarz") albo w dom lszu radixu xA ("kalendarzTranzyt"). Krok wybiera konpskok, przejścia
    ''' wykrywa konpznak: najpierw w dniach, potem w minutach, na końcu interpolacja wewnątrz minuty.
    ''' Wynik: jd oraz y, m, d, g, f z datakal (jak dla faz Księżyca w kalendarzu).
    ''' </summary>
    Public Sub konplan(ByVal parametr As String)
        Dim cel As Double
        k = kszu
        If horoskop = "kalendarzTranzyt" Then cel = xA(lszu) Else cel = 30 * (lszu - 1)
        ' sf - dni na stopień średniego ruchu (Merkury i Wenus średnio idą ze Słońcem), pb(k) -
        ' stopnie na dzień, a(k) - strefa zbliżenia w całych stopniach.
        If k = 3 Or k = 4 Then sf = sef(1) * 365.25 / 360 Else sf = sef(k) * 365.25 / 360
        pb(k) = 1 / sf
        a(k) = 1 + Int(pb(k))
        st = 1
        r2 = 0 : epas = 0 : esol = 0 : zm = 0
        det = ebad
        pozycje2(k, 0)
        If s(k) = 1000 Then
            ' Bez pozycji (planetoidy) nie ma wejścia: miesiąc 0 nie trafia w żaden szukany miesiąc.
            m = 0
            Exit Sub
        End If
        rsol = s(k) - cel
        rsol = rsol - 360 * Int((rsol + 180) / 360)
        enp = Math.Sign(rsol)
        r1 = rsol
        Do
            konpskok()
            If r2 = 5 Then Exit Do
            ' Do stanu 2 krok jest w dniach, od stanu 3 w minutach.
            If r2 < 3 Then jd = jd + det Else jd = jd + det / 1440
            r1 = rsol
            pozycje2(k, 0)
            rsol = s(k) - cel
            rsol = rsol - 360 * Int((rsol + 180) / 360)
            konpznak()
        Loop
        ' Jak fazy Księżyca w kalendarzu: czas Greenwich albo strefowy miejsca.
        If unic = 1 Then dete()
        datakal(4 - (Not Greenwich))
    End Sub

    ''' <summary>
    ''' Kolejność rozmieszczania gałęzi cyklu grupy h w grafie dyspozytorów: ij to numer członka
    ''' cyklu (w wyraz3, kopii dh(h)), który idzie jako i-ty - od najwyższego poziomu Ver w dół, a na
    ''' jednym poziomie w kolejności cyklu.
    ''' </summary>
    Public Sub lokuj(ByVal h As Short, ByVal i As Short)
        Dim poziom, p, licznik As Short
        ij = i
        licznik = 0
        For poziom = 1 To 12
            For p = 1 To Len(wyraz3) / 2
                If Ver(h, CShort(Mid(wyraz3, 2 * p - 1, 2))) = poziom Then
                    licznik = licznik + 1
                    If licznik = i Then ij = p : Exit Sub
                End If
            Next p
        Next poziom
    End Sub

    ''' <summary>
    ''' Ustawia kursor tekstu na symbol planetoidy pl w punkcie (mx, ny) koła, tak jak rysujPlanety
    ''' dla planet.
    ''' </summary>
    Public Sub locate1(ByVal pl As Byte)
        hlocate(ny / 5.5 - 0.7, mx / 7 - 1)
    End Sub

End Module
