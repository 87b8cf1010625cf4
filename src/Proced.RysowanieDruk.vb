Partial Module Proced

    '****************************************
    '*****   rysowanie i druk            ****
    '****************************************

    ' Barwa ciała i w wykresach (graf): taka sama jak w kole horoskopu.
    Public Sub barwa0(ByVal i As Short)
        barwa2(i)
    End Sub

    ' Barwa aspektu l (numeracja kk): koniunkcja żółta, półsekstyl, sekstyl i trygon zielone,
    ' kwadratura, kwinkunks i opozycja czerwone, pozostałe atramentem - jak pola w tabelar.
    Public Sub barwa1(ByVal l As Short)
        If l = 1 Then
            kredka(14)
        ElseIf l = 2 Or l = 3 Or l = 5 Then
            kredka(10)
        ElseIf l = 4 Or l = 6 Or l = 7 Then
            kredka(12)
        Else
            kredka(16)
        End If
    End Sub

    ' Barwa ciała i w kole: Słońce i Księżyc żółte (pomarańczowe na białym tle), planety od
    ' Merkurego do Eris błękitne (granatowe na białym tle), punkty i ciało 0 atramentem. Na
    ' wydruku te same barwy zamienia kopiaFormy.
    Public Sub barwa2(ByVal i As Short)
        If i = 1 Or i = 2 Then
            kredka(14)
        ElseIf i > 2 And i < 13 Then
            kredka(11)
        Else
            kredka(16)
        End If
    End Sub

    ' Grubość linii (DrawWidth).
    Public Sub hDraw(ByVal n As Short)
        grubosc = n
    End Sub

    Public Sub hgruba(ByVal n As Short)
        grubosc = n
    End Sub

    ' Gumka: linia o grubości gr w barwie tła, na wydruku biała. Zapis "gumka" odtwarza kopiaFormy.
    Public Sub hgumka(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double,
                      ByVal gr As Short, ByVal graph As Graphics)
        Dim x1, y1, x2, y2 As Single, tlo1 As Color
        x1 = m1 : x2 = m2 : y1 = n1 : y2 = n2
        x1 = x1 + 7 - 600 * CShort(AktForm > 2) : x2 = x2 + 7 - 600 * CShort(AktForm > 2)
        If AktForm = 1 Or AktForm = 3 Then
            y1 = y1 + 11 : y2 = y2 + 11
        ElseIf AktForm = 2 Then
            y1 = y1 + 462.5 + 11 : y2 = y2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            y1 = y1 - 462.5 + 11 : y2 = y2 - 462.5 + 11
        End If
        If lupka Then
            x1 = x1 * skalaX : x2 = x2 * skalaX
            y1 = y1 * skalaY : y2 = y2 * skalaY
        End If
        If drukuj Then tlo1 = Color.White Else tlo1 = kolorTla
        graph.DrawLine(New Pen(tlo1, gr * skalaF), x1, y1, x2, y2)
        If odkryj <> "ciagly" And
            druknum1 > 0 And Not drukuj And Not lupa And
                Not (lw = "v" And blokujMysze = "klik") And
                Not ((((horoskop = "sfera") And grafik) Or
                          horoskop = "pomoc")) Then
            Print(druknum1, "gumka," +
                    Str(x1 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y1 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(x2 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y2 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(tlo1.R) + "," + Str(tlo1.G) + "," + Str(tlo1.B) + "," +
                    Str(gr) + vbNewLine)
        End If
    End Sub

    ' Zamalowuje tłem koło o promieniu o wokół środka m0, n0 (wnętrze pierścienia żywiołów).
    ' Zapis "clear" odtwarza kopiaFormy.
    Public Sub clearKolko(ByVal o As Single, ByVal graph As Graphics)
        Dim pedzel As Brush, x, y, r As Single
        If drukuj Then pedzel = Brushes.White Else pedzel = kolorPedzla
        If lupka Then
            x = (m0 + 7) * skalaX
            y = (n0 + 11) * skalaY
            r = o * skalaX
        Else
            x = m0 + 7 : y = n0 + 11 : r = o
        End If
        graph.FillPie(pedzel, New Rectangle(x - r, y - r, 2 * r, 2 * r), 0, 360)
        If odkryj <> "ciagly" And
            druknum1 > 0 And Not drukuj And Not lupa And
            Not (lw = "v" And blokujMysze = "klik") And
            Not ((horoskop = "sfera") And grafik Or
                     horoskop = "pomoc" Or lupka) Then
            Print(druknum1, "clear," +
                  Str(m0 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                  Str(n0 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                  Str(o) + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Axes 1 and 7 get width 6, axes 4 and 10 width 4, the rest width 2. The width goes back to 1
    ''' afterwards. The line runs from m3, n3 to m4, n4, set by the caller.
    ''' </summary>
    Public Sub gruba(ByVal i As Short, ByVal graph As Graphics)
        kredka(16 + 4 * ((i = 1) Or (i = 7)) + 3 * ((i = 4) Or (i = 10)))
        If (i = 1) Or (i = 7) Then
            hgruba(6) : kredka(12)
        ElseIf (i = 4) Or (i = 10) Then
            hgruba(4) : kredka(13)
        Else
            hgruba(2) : kredka(16)
        End If
        hline(m3, n3, m4, n4, graph)
        hgruba(1)
    End Sub

    ' Długość i szerokość geograficzna miejsca, dwa wiersze od bieżącego.
    Public Sub dlugszer(ByVal graph As Graphics)
        wspolrzgeogr()
        hName("Arial")
        hlocate(wiersz, 1)
        hprint("dług.geogr.", graph)

        ' True is -1, so a three-digit longitude starts one column to the left.
        hlocate(wiersz, 17 + (Val(ad) >= 100))
        hprint(ad, graph)
        hSize(10) : hlocate(wiersz, 20)
        hprint("°", graph)
        hSize(9) : hlocate(wiersz, 21.6)
        hprint(bd, graph)
        hlocate(wiersz, 24.6) : hName("Astrolog1") : hprint("@", graph) : hName("Arial")
        hlocate(wiersz, 26.5) : hprint(dg, graph)
        If lupa Then
            hlocate(wiersz + 4, 1)
        Else
            hprint("", graph)
        End If
        hprint("szer.geogr.", graph)
        hlocate(wiersz, 17) : hprint(ae, graph) : hSize(10)
        hlocate(wiersz, 20) : hprint("°", graph) : hSize(9)
        hlocate(wiersz, 21.6)
        hprint(be, graph)
        hlocate(wiersz, 24.6) : hName("Astrolog1") : hprint("@", graph) : hName("Arial")
        hlocate(wiersz, 26.5) : hprint(sg, graph)
    End Sub

    ' Wiersz pod nagłówkiem i domami lewej kolumny (osobaA, drukujDomy): kolko przestawia kursor,
    ' a lista pozycji planet (drukujPlanety w kolumnie 1) zaczyna się nie wyżej.
    Private koniecLewej As Double

    ' Osoba A w trzech wierszach; kursor zostaje w wierszu pod ostatnim.
    Public Sub osobaA(ByVal graph As Graphics)
        If osobaA1 <> "" Then
            hprint(osobaA1, graph)
        ElseIf nieradixA <> "" Then
            hprint(nieradixA, graph)
        End If
        hlocate(wiersz + 2.5, 1)
        If osobaA2 <> "" Then
            hprint(osobaA2, graph)
            hlocate(wiersz + 2.5, 1)
        End If
        If osobaA3 <> "" Then
            hprint(osobaA3, graph)
            hlocate(wiersz + 2.5, 1)
        End If
        koniecLewej = wiersz
    End Sub

    ' Podgłówka strony: osoba, data ze strefą i miejsce bieżącego horoskopu.
    Public Sub podglowka(ByVal graph As Graphics)
        If osoba1 <> "" Then hprint(osoba1, graph) : hprint("", graph)
        hprint(osoba2, graph)
        strefka(3, graph)
        hprint("", graph)
        hprint(osoba3, graph)
    End Sub

    ''' <summary>
    ''' Prints the position held in x1 for point j at the cursor. parametr 1: house number,
    ''' degrees and rounded minutes within the sign. Other values: glyph of j, degrees, minutes
    ''' and seconds, and R or S after karet 1 or 2; 5 keeps the full circle (azimuth), the rest
    ''' count within the sign. Fills da(j), a(j), b(j) and c(j) and leaves Astrolog1 set, so the
    ''' caller can print the sign glyph Mid(zzod, da(j), 1).
    ''' </summary>
    Public Sub drukujPozycje(ByVal j As Short, ByVal parametr As Short, ByVal graph As Graphics)
        Dim ile As Integer
        x1 -= 360 * Int(x1 / 360)
        If parametr = 1 Then
            ' Minuty zaokrąglone: 29°59.6' daje 0°00' następnego znaku.
            ile = Int(60 * x1 + 0.5) Mod 21600
            c(j) = 0 : b(j) = ile Mod 60 : ile = ile \ 60
        Else
            ile = Int(3600 * x1 + 0.5) Mod 1296000
            c(j) = ile Mod 60 : b(j) = (ile \ 60) Mod 60 : ile = ile \ 3600
        End If
        If parametr = 5 Then
            da(j) = 0 : a(j) = ile
        Else
            da(j) = ile \ 30 + 1 : a(j) = ile Mod 30
        End If

        If parametr = 1 Then
            barwa = atrament
            hName("Arial")
            hlocate(wiersz, 1 - (j < 10))
            hprint(Trim(j.ToString), graph)
            hlocate(wiersz, kolumna + 0.5)
        Else
            barwa2(j)
            hName("Astrolog1")
            If j < 19 Or lw = "v" Then
                hprint(Mid(pla, j, 1), graph)
            ElseIf j = 19 Then
                hName("Astrolog5") : hprint("$", graph)
            Else
                hName("Astrolog5") : hprint("P", graph)
            End If
            hlocate(wiersz, kolumna + 0.5)
        End If
        kredka(16)
        hName("Arial")
        If parametr = 5 Then hprint(Trim(Str(a(j))), graph) Else hprint(Mid(ng, 2 * a(j) + 1, 2), graph)
        hSize(10) : hlocate(wiersz, kolumna - 0.5) : hprint("°", graph) : hSize(9)
        hlocate(wiersz, kolumna)
        hprint(Mid(ng, 2 * b(j) + 1, 2), graph)
        hlocate(wiersz, kolumna - 0.5) : hName("Astrolog1") : hprint("@", graph)
        If parametr > 1 Then
            hName("Arial")
            hlocate(wiersz, kolumna - 0.5)
            hprint(Mid(ng, 2 * c(j) + 1, 2), graph)
            hlocate(wiersz, kolumna - 0.5) : hName("Astrolog1") : hprint("V", graph)
            If karet > 0 And karet < 3 Then
                hName("Arial") : kredka(12)
                hlocate(wiersz, kolumna - 0.3)
                hprint(Chr(81 + karet), graph)
                kredka(16) : hName("Astrolog1")
            End If
        End If
        hlocate(wiersz, kolumna + 0.2)
    End Sub

    ' Wierzchołki domów x(1..12) wyliczone przez domy(), jeden dom w wierszu, od bieżącego wiersza.
    Public Sub drukujDomy(ByVal parametr As Short, ByVal graph As Graphics)
        hName("Arial") : kredka(16) : hBold(False)
        hlocate(wiersz, 1)
        If Microsoft.VisualBasic.Right(sd, 3) = "Asc" Then
            hprint("domy równe od Asc", graph)
        ElseIf Microsoft.VisualBasic.Right(sd, 2) = "MC" Then
            hprint("domy równe od MC", graph)
        ElseIf sd = "Topocentryczne" Then
            hprint("domy Topocentryczne", graph)
        ElseIf sd = "projektowane" Then
            hprint("domy projektowane", graph)
        Else
            hprint("domy wg " & sd & "a", graph)
        End If
        hlocate(wiersz + 2.5, 1)
        For nr As Short = 1 To 12
            x1 = x(nr)
            drukujPozycje(nr, parametr, graph)
            kredka(9)
            hlocate(wiersz + 0.1, kolumna)
            hprint(Mid(zzod, da(nr), 1), graph)
            kredka(16)
            hlocate(wiersz - 0.1 + 2.2, 1)
        Next
        hName("Arial")
        koniecLewej = wiersz
    End Sub

    ''' <summary>
    ''' Lists the positions of chart nr (1: s1 and kka1, 2: s2 and kka2), one body a row from the
    ''' current row at column kol (in column 1 a row under koniecLewej at least), with the same skip rules as the wheel.
    ''' </summary>
    Public Sub drukujPlanety(ByVal nr As Short, ByVal graph As Graphics, Optional ByVal kol As Double = 1)
        Dim rok As Integer, odl, wyr As Double
        If nr = 1 Then rok = yy1 Else rok = yy2
        hName("Arial") : hSize(9) : kredka(16) : hBold(False)
        If kol = 1 And wiersz < koniecLewej + 1 Then wiersz = koniecLewej + 1
        koniecLewej = 0
        hlocate(wiersz, kol)
        hprint("pozycje planet", graph)
        hlocate(wiersz + 2.8, kol)
        For i As Short = 1 To 20
            If i = 6 And Not wysCer Or i = 12 And Not wysEri Or i = 16 And Not wysCzK Or
                i = 17 And Not wysChi Or i = 19 And Not wysVtx Or i = 20 And Not wysPkt Then Continue For
            If (i = 6 Or i = 11 Or i = 12 Or i = 17) And (rok < -1 Or rok >= 2500) Then Continue For
            If bezdom = "t" And (i = 13 Or i = 14 Or i > 18) Then Continue For
            If i = 18 Then Continue For
            If nr = 1 Then
                x1 = s1(i) : karet = kka1(i)
            Else
                x1 = s2(i) : karet = kka2(i)
            End If
            If x1 = 1000 Then Continue For
            ' Dom ciała (fi) obok jego znaku (da): wierzchołek, od którego ciało leży najbliżej
            ' w kierunku znaków. Czytają je dyspozytorzy (planety w domach) i figury.
            If i < 18 Then
                fi(i) = 0 : odl = 360
                For dom As Short = 1 To 12
                    If bezdom = "t" Then Exit For
                    If nr = 1 Then wyr = x1 - xx1(dom) Else wyr = x1 - xx2(dom)
                    wyr -= 360 * Int(wyr / 360)
                    If wyr < odl Then odl = wyr : fi(i) = dom
                Next
            End If
            drukujPozycje(i, 6, graph)
            kredka(9)
            hlocate(wiersz + 0.1, kolumna)
            hprint(Mid(zzod, da(i), 1), graph)
            kredka(16)
            hlocate(wiersz - 0.1 + 2.2, kol)
        Next
        hName("Arial")
    End Sub

    ' Pozycje planet horoskopu w dolnej połowie strony (po przesunięciu na prawo w orientacji
    ' poziomej), od kolumny 60: nad prawą, pustą częścią trójkątnej tabeli aspektów (tabelar).
    Public Sub Planet(ByVal graph As Graphics)
        Dim forma0 As Byte = AktForm
        AktForm = 2
        hSize(9)
        hlocate(1, 60)
        drukujPlanety(1, graph, 60)
        AktForm = forma0
    End Sub

    ''' <summary>
    ''' Ephemeris curve of body i from sample g2 - 1 to g2 (t holds the 0..360 scale). A jump
    ''' flagged by graf as easp = 2, or one over 180 degrees, is not joined; easp goes back to 1.
    ''' </summary>
    Public Sub efemgraf(ByVal i As Short, ByVal g2 As Short, ByVal graph As Graphics)
        If g2 = 0 Then
            hpset(stm * ha1, stn * (420 - t(i, 0)), graph)
        ElseIf easp = 2 Then
            easp = 1
        ElseIf Math.Abs(t(i, g2) - t(i, g2 - 1)) <= 180 Then
            hline(stm * (ha1 + ha2 * (g2 - 1)), stn * (420 - t(i, g2 - 1)), stm * (ha1 + ha2 * g2), stn * (420 - t(i, g2)), graph)
        End If
    End Sub

    ''' <summary>
    ''' Rise (gw:fw) and set (gz:fz) of the Sun, or of body bw (2 = Moon) for horoskop "horyzont",
    ''' on day d.m.y in the zone sc, sampled hourly and interpolated; times of 24 and more fall on
    ''' the next day. For the clock it also gives godzpl, the planetary hour as an index into pg.
    ''' ha90 is set when the body neither rises nor sets. The time, jd and positions are restored.
    ''' </summary>
    Public Sub godzplan(ByVal graph As Graphics)
        Dim cialo As Byte, h0, jd0, t00, teraz, lam, bet, dek, rek0, hw, wschod, zachod, wsch2 As Double
        Dim wys(72) As Double, od, k As Short, dzien As Short
        Dim g00 As Integer = g, f00 As Integer = f, jd00 As Double = jd, g200 As Double = g2, g000 As Double = g0
        Dim v00 As Double = v, tn00 As Double = tn, tm00 As Double = tm, ipoz00 As Byte = ipoz
        Dim s00() As Double = CType(s.Clone(), Double()), va00() As Double = CType(va.Clone(), Double())
        Dim z00() As Double = CType(z.Clone(), Double()), eps00 As Double = eps, lc00 As Double = lc

        ha90 = False
        If horoskop = "horyzont" Then
            cialo = CByte(Val(bw))
            If cialo <> 2 Then cialo = 1
            od = 24
        Else
            godzpl = 0
            If planetarna = 0 Then Exit Sub
            cialo = 1
            od = 0
        End If
        ' Wysokość wschodu: refrakcja i promień tarczy Słońca, dla Księżyca z paralaksą.
        If cialo = 1 Then h0 = -0.8333 Else h0 = 0.125
        teraz = g00 + f00 / 60 + skd / 3600

        datajul() : jd0 = jd
        For k = od To 72
            ' Próbka co godzinę od 0h dnia poprzedniego (k = 24 to 0h dnia d).
            jd = jd0 : g = k - 24 : f = 0
            gdwa()
            t00 = (jd0 - 2451545) / 36525
            uni()
            ipoz = cialo
            If cialo = 1 Then slonce() Else ksiezyc()
            epsylon()
            lam = z(cialo) * q : bet = va(cialo) * q
            dek = Math.Asin(Math.Sin(bet) * Math.Cos(eps) + Math.Cos(bet) * Math.Sin(eps) * Math.Sin(lam))
            rek0 = Math.Atan2(Math.Sin(lam) * Math.Cos(eps) - Math.Tan(bet) * Math.Sin(eps), Math.Cos(lam))
            lc = 100.46061837 + 36000.770053608 * t00 + lm + 15 * g2
            hw = (lc - rek0 / q) * q
            wys(k) = Math.Asin(Math.Sin(bm * q) * Math.Sin(dek) + Math.Cos(bm * q) * Math.Cos(dek) * Math.Cos(hw)) / q - h0
        Next k

        ' Przejścia przez horyzont; czasy w godzinach od 0h dnia d.
        wschod = 1000 : zachod = 1000 : wsch2 = 1000
        gw = 100 : fw = 0 : gz = 100 : fz = 0
        For k = od To 71
            If wys(k) < 0 And wys(k + 1) >= 0 Then
                hw = k - 24 + wys(k) / (wys(k) - wys(k + 1))
                If horoskop = "horyzont" Then
                    If gw = 100 Then gw = Int(60 * hw + 0.5) \ 60 : fw = Int(60 * hw + 0.5) Mod 60
                ElseIf hw <= teraz Then
                    wschod = hw : zachod = 1000 : wsch2 = 1000
                ElseIf wsch2 = 1000 And zachod < 1000 Then
                    wsch2 = hw
                End If
            ElseIf wys(k) >= 0 And wys(k + 1) < 0 Then
                hw = k - 24 + wys(k) / (wys(k) - wys(k + 1))
                If horoskop = "horyzont" Then
                    If gz = 100 Then gz = Int(60 * hw + 0.5) \ 60 : fz = Int(60 * hw + 0.5) Mod 60
                ElseIf wschod < 1000 And zachod = 1000 Then
                    zachod = hw
                End If
            End If
        Next k

        If horoskop = "horyzont" Then
            ha90 = (gw = 100 And gz = 100)
        ElseIf wschod = 1000 Or zachod = 1000 Or teraz >= zachod And wsch2 = 1000 Then
            ha90 = True
        Else
            ' Godziny dnia od wschodu do zachodu, nocy od zachodu do następnego wschodu; pierwszą
            ' rządzi władca dnia wschodu (1473625: władcy od niedzieli w porządku pg).
            If teraz < zachod Then
                k = Int(12 * (teraz - wschod) / (zachod - wschod))
            Else
                k = 12 + Int(12 * (teraz - zachod) / (wsch2 - zachod))
            End If
            SprawdzDzienTygodnia(d, m, y)
            dzien = dt
            If wschod < 0 Then dzien = (dzien + 6) Mod 7
            godzpl = (Val(Mid("1473625", dzien + 1, 1)) - 1 + k) Mod 7 + 1
        End If

        g = g00 : f = f00 : jd = jd00 : g2 = g200 : g0 = g000 : eps = eps00 : lc = lc00
        v = v00 : tn = tn00 : tm = tm00 : ipoz = ipoz00
        Array.Copy(s00, s, s00.Length) : Array.Copy(va00, va, va00.Length) : Array.Copy(z00, z, z00.Length)
    End Sub

    ' Wyjście błędu w spisach opisów i w formularzu danych.
    Public Sub błąd()
        MsgBox("Błąd programu" & vbNewLine & ErrorToString(), MsgBoxStyle.Critical, "Astrolog")
    End Sub

    ' Data i godzina bieżąca w dwucyfrowych polach: vd.wm, xg:fm.
    Public Sub daty()
        vd = Mid(ng, 2 * d + 1, 2)
        wm = Mid(ng, 2 * m + 1, 2)
        xg = Mid(ng, 2 * g + 1, 2)
        fm = Mid(ng, 2 * f + 1, 2)
    End Sub

End Module
