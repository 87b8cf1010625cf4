Option Strict Off
Option Explicit On

Partial Module Proced

    ''' <summary>
    ''' Kąty aspektów o kodach 1..18, w kolejności warstw zasp: 1-7 co 30° od koniunkcji do opozycji,
    ''' 8 półkwintyl, 9 kwintyl, 10 tredecyl, 11 bikwintyl, 12 septyl, 13 półkwadrat, 14 nonagon,
    ''' 15 półtorakwadrat (glify 8-15 w kk jak w frmSymbolAspekty), 16 półnonagon, 17 binonagon,
    ''' 18 sentagon (rodzina nonagonu, orby z warstwy 14, jak je wczytuje zakres).
    ''' </summary>
    Private ReadOnly kątAspektu() As Double = {0, 0, 30, 60, 90, 120, 150, 180, 36, 72, 108, 144, 360 / 7, 45, 40, 135, 20, 80, 100}

    ''' <summary>
    ''' Nazwy figur planetarnych według l0 z FiguryPlanetarne.
    ''' </summary>
    Private ReadOnly nazwaFigury() As String = {"", "stella", "wachlarz", "wielki trygon", "wielki sekstyl", "trapez",
        "krzyż", "półkrzyż", "palec boży", "bumerang", "bisekstyl", "trójkąt syntetyczny", "latawiec",
        "mistyczny prostokąt", "trójkąt dynamiczny", "palec diabła", "trójkąt twórczy", "statek", "łódź", "pudło",
        "pętla", "zamek", "wieniec", "klatka", "twardy prostokąt"}

    ''' <summary>
    ''' Kod aspektu (1..18) między pozycjami p1 i p2 obiektów i i j przy orbach zasp(wh, i, j, kod):
    ''' odległość sprowadzona do 0..180 musi leżeć ściśle wewnątrz orbu; z kilku pasujących wygrywa
    ''' najdokładniejszy. 0 - brak aspektu. odch - odchylenie od kąta aspektu w stopniach.
    ''' </summary>
    Private Function kodAspektu(ByVal i As Short, ByVal j As Short, ByVal p1 As Double, ByVal p2 As Double, ByRef odch As Double) As Byte
        Dim k As Byte
        kodAspektu = 0 : odch = 360
        For k = 1 To 18
            If odchylenie(p1, p2, k) < zasp(wh, i, j, k) And odchylenie(p1, p2, k) < odch Then
                kodAspektu = k : odch = odchylenie(p1, p2, k)
            End If
        Next k
    End Function

    ''' <summary>
    ''' Odchylenie odległości pozycji p1 i p2 od kąta aspektu o kodzie k.
    ''' </summary>
    Private Function odchylenie(ByVal p1 As Double, ByVal p2 As Double, ByVal k As Byte) As Double
        Dim odl As Double
        odl = Math.Abs(p1 - p2) : odl -= 360 * Int(odl / 360)
        If odl > 180 Then odl = 360 - odl
        odchylenie = Math.Abs(odl - kątAspektu(k))
    End Function

    ''' <summary>
    ''' Aspekty wewnątrz jednego horoskopu: pozycje s1 (1..20, 1..24 z aspdom, 1..6 dla planetoid),
    ''' pozycje wczorajsze w1, orby zasp(wh, ...). Wypełnia symetrycznie av (kod aspektu), ay
    ''' (zaokrąglone odchylenie w stopniach) i gr (1 - aspekt się zbliża, 0 - oddala). Obiekt z
    ''' pozycją 1000 i więcej nie ma aspektów.
    ''' </summary>
    Public Sub aspekty()
        Dim i, j, n As Short
        Dim k As Byte
        Dim odch As Double
        If Left(horoskop, 10) = "planetoidy" Then n = 6 Else n = 20 - 4 * aspdom
        For i = 1 To 27
            For j = 1 To 27
                av(i, j) = 0 : ay(i, j) = 0 : gr(i, j) = 0
            Next j
        Next i
        For i = 2 To n
            For j = 1 To i - 1
                If s1(i) < 1000 And s1(j) < 1000 Then
                    k = kodAspektu(i, j, s1(i), s1(j), odch)
                    If k > 0 Then
                        av(i, j) = k : av(j, i) = k
                        ay(i, j) = Int(odch + 0.5) : ay(j, i) = ay(i, j)
                        If odch < odchylenie(w1(i), w1(j), k) Then gr(i, j) = 1 : gr(j, i) = 1
                    End If
                End If
            Next j
        Next i
    End Sub

    ''' <summary>
    ''' Aspekty między dwoma horoskopami i ich tabela: wiersze - obiekty horoskopu 2 (s2), kolumny -
    ''' obiekty horoskopu 1 (s1), orby zasp(wh, ...) ustawione przez zapTyp. Kody idą do av(wiersz,
    ''' kolumna) (jak czyta je FiguryPlanetarne dla typ &gt; 1) z ay i gr, do avtra(obiekt 1, obiekt 2)
    ''' i list trasp(kod) (po 4 znaki: obiekt 1, obiekt 2) dla figur tranzytowych; aspekty 1-7
    ''' liczone w ha. l1 i l2 - o ile wierszy i kolumn tabela jest mniejsza od 20 (tabelap rysuje
    ''' według nich siatkę 3..507 x 48..444,9; dla typ 2 tabela stoi obok trójkąta trapro i ma
    ''' własną siatkę).
    ''' </summary>
    Public Sub trapor(ByVal graph As Graphics)
        Dim i, j, n, r, c As Short
        Dim k As Byte
        Dim odch, x0, y0, x9, y9, sz, wy As Double
        Dim wiersze(20), kolumny(20) As Short
        ' w horoskopie planetoid horoskop 1 to planetoidy pa(1..6), horoskop 2 - planety
        If Left(horoskop, 10) = "planetoidy" Then n = 6 Else n = 20
        For i = 1 To 27
            For j = 1 To 27
                av(i, j) = 0 : ay(i, j) = 0 : gr(i, j) = 0 : avtra(i, j) = 0
            Next j
        Next i
        For k = 1 To 18 : trasp(k) = "" : Next k
        For k = 1 To 7 : ha(k) = 0 : Next k
        For i = 1 To n
            For j = 1 To 20
                If s1(i) < 1000 And s2(j) < 1000 Then
                    k = kodAspektu(i, j, s1(i), s2(j), odch)
                    If k > 0 Then
                        av(j, i) = k : avtra(i, j) = k
                        ay(j, i) = Int(odch + 0.5)
                        If odch < odchylenie(w1(i), s2(j), k) Then gr(j, i) = 1
                        trasp(k) = trasp(k) & Right(Str(i), 2) & Right(Str(j), 2)
                    End If
                End If
            Next j
        Next i

        ' obiekty pokazywane w wierszach (horoskop 2) i kolumnach (horoskop 1)
        r = 0 : c = 0
        For i = 1 To 20
            If i = 18 Or i = 6 And Not wysCer Or i = 12 And Not wysEri Or i = 16 And Not wysCzK _
                Or i = 17 And Not wysChi Or i = 19 And Not wysVtx Or i = 20 And Not wysPkt Then Continue For
            If Not (bezdom2 = "t" And (i = 13 Or i = 14 Or i > 18) Or s2(i) >= 1000) Then r += 1 : wiersze(r) = i
            If n = 20 And Not (bezdom1 = "t" And (i = 13 Or i = 14 Or i > 18) Or s1(i) >= 1000) Then c += 1 : kolumny(c) = i
        Next i
        If n = 6 Then
            For i = 1 To 6
                If Not (i = 1 And wysCer Or i = 6 And wysEri) Then c += 1 : kolumny(c) = i
            Next i
        End If
        ' wiersz i kolumna 0 to glify obiektów
        l1 = 19 - r : l2 = 19 - c
        If typ = 2 Then
            x0 = 366 : x9 = 597
        Else
            x0 = 3 : x9 = 507
        End If
        y0 = 48 : y9 = 444.9
        wy = (y9 - y0) / (r + 1) : sz = (x9 - x0) / (c + 1)
        If typ = 2 Then
            barwa = atrament : grubosc = 1
            For i = 0 To r + 1 : hline(x0, y0 + wy * i, x9, y0 + wy * i, graph) : Next i
            For j = 0 To c + 1 : hline(x0 + sz * j, y0, x0 + sz * j, y9, graph) : Next j
        End If

        hName("Astrolog1") : hBold(False)
        hSize(11 * Math.Min(1, sz / 24))
        For j = 1 To c
            hlocate((y0 + wy / 2 - 8) / 5.5 - 1, (x0 + sz * (j + 0.5) - 5) / 7)
            If Left(horoskop, 10) = "planetoidy" Then
                barwa2(17) : hprint(Mid(planetoidy, kolumny(j), 1), graph)
            Else
                barwa2(kolumny(j)) : hprint(Mid(pla, kolumny(j), 1), graph)
            End If
        Next j
        For i = 1 To r
            hlocate((y0 + wy * (i + 0.5) - 8) / 5.5 - 1, (x0 + sz / 2 - 5) / 7)
            barwa2(wiersze(i)) : hprint(Mid(pla, wiersze(i), 1), graph)
        Next i

        For i = 1 To r
            For j = 1 To c
                k = av(wiersze(i), kolumny(j))
                If k > 0 And k < 16 Then
                    If k < 8 Then ha(k) += 1
                    If kolAsp Then
                        If k = 1 Then
                            barwa = Color.FromArgb(255, 255, 128)
                        ElseIf k = 4 Or k = 6 Or k = 7 Then
                            barwa = Color.FromArgb(255, 128, 128)
                        ElseIf k = 2 Or k = 3 Or k = 5 Then
                            barwa = Color.FromArgb(128, 255, 128)
                        Else
                            barwa = Color.LightGray
                        End If
                        hprostokatpelny(x0 + sz * j, y0 + wy * i, x0 + sz * (j + 1), y0 + wy * (i + 1), graph)
                        barwa = Color.Black
                    Else
                        barwa1(k)
                    End If
                    hName("Astrolog1")
                    hBold(k < 8)
                    hSize((14 + 3 * (k > 7)) * Math.Min(1, sz / 25))
                    hlocate((y0 + wy * (i + 0.5) - 9) / 5.5 - 1, (x0 + sz * (j + 0.3) - 5) / 7)
                    hprint(Mid(kk, k, 1), graph)
                    hName("Arial") : hBold(False)
                    hSize(7.5 * Math.Min(1, sz / 25))
                    If kolAsp Then barwa = Color.Black Else barwa = atrament
                    hUnder(gr(wiersze(i), kolumny(j)) = 1)
                    hlocate((y0 + wy * (i + 0.5) - 4) / 5.5 - 1, (x0 + sz * (j + 0.75) - 3) / 7)
                    hprint(Right(Str(ay(wiersze(i), kolumny(j))), 1 - (ay(wiersze(i), kolumny(j)) = 10)), graph)
                    hUnder(False)
                End If
            Next j
        Next i
        hName("Arial") : barwa = atrament
    End Sub

    ''' <summary>
    ''' Liczby aspektów głównych ha(1..7) (glif i liczba) w wierszu pod tabelą: drugi wiersz dla
    ''' trójkąta aspektów horoskopu 1 w trapro (typ 2, l = 1).
    ''' </summary>
    Public Sub ileasp(ByVal graph As Graphics)
        Dim i As Short, rząd As Double
        rząd = 82.5 - 3.5 * (typ = 2 And l = 1)
        hSize(9)
        For i = 1 To 7
            hName("Astrolog1") : hBold(True)
            If kolAsp Then barwa = atrament Else barwa1(i)
            hlocate(rząd, 40 + 6 * (i - 1))
            hprint(Mid(kk, i, 1), graph)
            hName("Arial") : hBold(False) : barwa = atrament
            hlocate(rząd + 0.3, 42.3 + 6 * (i - 1))
            hprint(Trim(Str(ha(i))), graph)
        Next i
        hName("Arial")
    End Sub

    ''' <summary>
    ''' Aspekty rysowanego horoskopu (przed przesunięciem na drugą połowę strony): av, ay i gr dla
    ''' tabel aspclick i figur.
    ''' </summary>
    Public Sub aspklik(ByVal graph As Graphics)
        aspekty()
    End Sub

    ''' <summary>
    ''' Tabela aspektów w dolnej (przy orient prawej) połowie strony: pojedynczy horoskop - tabelar,
    ''' typ 2 (tranzyty, powroty, progresje, zegar tranzytowy) - trapro, porównanie - tabelap.
    ''' Zostawia AktForm = 2.
    ''' </summary>
    Public Sub aspclick(ByVal graph As Graphics)
        AktForm = 2
        If typ = 1 Then
            tabelar(graph)
        ElseIf typ = 2 Then
            trapro(graph)
        Else
            tabelap(graph)
        End If
    End Sub

    ''' <summary>
    ''' Horoskop kontaktowy: pozycje planet, aspekty (orby kontaktu, wh z zapTyp) i ich tabela.
    ''' </summary>
    Public Sub planetyKontakt(ByVal graph As Graphics)
        Planet(graph)
        aspekty()
        AktForm = 2
        tabelar(graph)
    End Sub

    ''' <summary>
    ''' Grupa obiektów z par a(1..k), b(1..k): wszystkie obiekty połączone parami z parą pierwszą.
    ''' Wynik w fig(1..l).
    ''' </summary>
    Public Sub GrupowaniePlanet()
        Dim p, q As Short
        Dim dodany, jestA, jestB As Boolean
        l = 0
        If k < 1 Then Exit Sub
        l = 1 : fig(1) = a(1)
        If b(1) <> a(1) Then l = 2 : fig(2) = b(1)
        Do
            dodany = False
            For p = 2 To k
                jestA = False : jestB = False
                For q = 1 To l
                    If fig(q) = a(p) Then jestA = True
                    If fig(q) = b(p) Then jestB = True
                Next q
                If jestA And Not jestB Then
                    l += 1 : fig(l) = b(p) : dodany = True
                ElseIf jestB And Not jestA Then
                    l += 1 : fig(l) = a(p) : dodany = True
                End If
            Next p
        Loop While dodany
    End Sub

    ''' <summary>
    ''' Następna figura do narysowania: ls obiektów figury numer lf z pl(ls - 2, ..) trafia do
    ''' fig(1..ls), l = ls, a lf maleje o 1.
    ''' </summary>
    Public Sub IleFigur()
        Dim p As Short
        For p = 1 To ls
            fig(p) = pl(ls - 2, p, lf)
        Next p
        l = ls
        lf -= 1
    End Sub

    ''' <summary>
    ''' Rysuje figurę planetarną l1 (rodzaj l0, obiekty fig(1..l)) w kółku na stronie figur: 12
    ''' figur na stronę (3 x 4, przy orient 6 x 2), li - pełne strony przed bieżącą; rysowana jest
    ''' tylko strona gFlag.
    ''' </summary>
    Public Sub figkolko(ByVal graph As Graphics)
        Dim p, q, kod As Short
        Dim cx, cy, pr, kąt As Double
        If l1 > 12 Then li += 1 : l1 -= 12
        If li + 1 <> gFlag Then Exit Sub
        AktForm = 1
        If orient And Not drukuj Then
            cx = 100 + 200 * ((l1 - 1) Mod 6) : cy = 185 + 235 * ((l1 - 1) \ 6) : pr = 72
        Else
            cx = 100 + 200 * ((l1 - 1) Mod 3) : cy = 175 + 205 * ((l1 - 1) \ 3) : pr = 66
        End If
        If bezdom1 <> "t" Then kąt = 90 - xx1(1) Else kąt = 90
        grubosc = 1
        okrag(cx, cy, pr, atrament, graph)
        For p = 1 To l
            For q = p + 1 To l
                kod = av(fig(p), fig(q))
                If kod = 0 Then kod = av(fig(q), fig(p))
                If kod > 0 And Not ((l0 = 1 Or l0 = 2) And kod <> 1 And kod <> 7) Then
                    barwa1(kod)
                    hline(cx - fnx(pr, kąt + s(fig(p))), cy + fny(pr, kąt + s(fig(p))),
                          cx - fnx(pr, kąt + s(fig(q))), cy + fny(pr, kąt + s(fig(q))), graph)
                End If
            Next q
        Next p
        hName("Astrolog1") : hSize(11) : hBold(False)
        For p = 1 To l
            barwa2(fig(p))
            okrag(cx - fnx(pr, kąt + s(fig(p))), cy + fny(pr, kąt + s(fig(p))), 2, barwa, graph)
            hlocate((cy + fny(pr + 14, kąt + s(fig(p))) - 8) / 5.5 - 1, (cx - fnx(pr + 14, kąt + s(fig(p))) - 6) / 7)
            hprint(Mid(pla, fig(p), 1), graph)
        Next p
        hName("Arial") : hSize(8) : barwa = atrament
        hlocate((cy + pr + 20) / 5.5 - 1, (cx - 3.2 * Len(nazwaFigury(l0))) / 7 - 1)
        hprint(Trim(Str(12 * li + l1)) & ". " & nazwaFigury(l0), graph)
        hSize(9)
    End Sub

    ''' <summary>
    ''' Rysuje figurę tranzytową j3 (nazwa figpla, obiekty tranzytowe figtra w pozycjach s, radiksowe
    ''' figrad w pozycjach sA, po 2 znaki na obiekt; tranzytowe na okręgu zewnętrznym, radiksowe na
    ''' wewnętrznym) w kółku j3 - lu + 1 strony (12 na stronę jak w figkolko). Po dwunastej figurze
    ''' strony gFlag = 0 kończy rysowanie.
    ''' </summary>
    Public Sub figkoltra(ByVal j3 As Short, ByVal graph As Graphics)
        Dim nr, p, q, kod, ile As Short
        Dim cx, cy, pr, kąt As Double
        Dim ob(18) As Short, pz(18) As Double, tr(18) As Boolean
        nr = j3 - lu + 1
        If nr < 1 Or nr > 12 Then Exit Sub
        AktForm = 1
        If orient And Not drukuj Then
            cx = 100 + 200 * ((nr - 1) Mod 6) : cy = 185 + 235 * ((nr - 1) \ 6) : pr = 72
        Else
            cx = 100 + 200 * ((nr - 1) Mod 3) : cy = 175 + 205 * ((nr - 1) \ 3) : pr = 66
        End If
        If bezdomA <> "t" Then kąt = 90 - xA(1) Else kąt = 90
        ile = 0
        For p = 1 To Len(figtra(j3)) / 2
            ile += 1 : ob(ile) = Val(Mid(figtra(j3), 2 * p - 1, 2)) : pz(ile) = s(ob(ile)) : tr(ile) = True
        Next p
        For p = 1 To Len(figrad(j3)) / 2
            ile += 1 : ob(ile) = Val(Mid(figrad(j3), 2 * p - 1, 2)) : pz(ile) = sA(ob(ile)) : tr(ile) = False
        Next p
        grubosc = 1
        okrag(cx, cy, pr, atrament, graph)
        okrag(cx, cy, pr - 16, atrament, graph)
        For p = 1 To ile
            For q = p + 1 To ile
                If tr(p) And tr(q) Then
                    kod = av(ob(p), ob(q))
                ElseIf Not tr(p) And Not tr(q) Then
                    kod = avrad(ob(p), ob(q))
                ElseIf tr(p) Then
                    kod = avtra(ob(p), ob(q))
                Else
                    kod = avtra(ob(q), ob(p))
                End If
                If kod > 0 Then
                    barwa1(kod)
                    hline(cx - fnx(pr - 16 - 16 * tr(p), kąt + pz(p)), cy + fny(pr - 16 - 16 * tr(p), kąt + pz(p)),
                          cx - fnx(pr - 16 - 16 * tr(q), kąt + pz(q)), cy + fny(pr - 16 - 16 * tr(q), kąt + pz(q)), graph)
                End If
            Next q
        Next p
        hName("Astrolog1") : hSize(11) : hBold(False)
        For p = 1 To ile
            barwa2(ob(p))
            okrag(cx - fnx(pr - 16 - 16 * tr(p), kąt + pz(p)), cy + fny(pr - 16 - 16 * tr(p), kąt + pz(p)), 2, barwa, graph)
            hlocate((cy + fny(pr - 28 - 40 * tr(p), kąt + pz(p)) - 8) / 5.5 - 1, (cx - fnx(pr - 28 - 40 * tr(p), kąt + pz(p)) - 6) / 7)
            hprint(Mid(pla, ob(p), 1), graph)
        Next p
        hName("Arial") : hSize(8) : barwa = atrament
        hlocate((cy + pr + 20) / 5.5 - 1, (cx - 3.2 * Len(figpla(j3))) / 7 - 1)
        hprint(Trim(Str(j3)) & ". " & figpla(j3), graph)
        hSize(9)
        If nr = 12 Then gFlag = 0
    End Sub

    ''' <summary>
    ''' Dla jednej pozycji (stopnie a(j), minuty b(j), zaokrąglone sekundy c(j)): 60 sekund
    ''' przechodzi w minutę, 60 minut w stopień.
    ''' </summary>
    Public Sub acd(ByVal j As Short)
        If c(j) = 60 Then c(j) = 0 : b(j) += 1
        If b(j) = 60 Then b(j) = 0 : a(j) += 1
    End Sub

    ''' <summary>
    ''' Jak acd, a 30 stopni przechodzi w następny znak da(j) (po 12 znak 1).
    ''' </summary>
    Public Sub acd30(ByVal j As Short)
        acd(j)
        If a(j) = 30 Then a(j) = 0 : da(j) = da(j) + 1 - 12 * Int(da(j) / 12)
    End Sub

    ''' <summary>
    ''' Obrót cyklu dyspozytorów o jedno miejsce: członek z miejsca p idzie na p + 1, ostatni na 1.
    ''' Obraca wyraz3 (kody po 2 znaki) i wyraz4 (cyfra gałęzi na członka), a miejsca zapisane w
    ''' wyraz1 przesuwa tak samo.
    ''' </summary>
    Public Sub cyklujRaz()
        Dim n, o, p As Short
        Dim w As String = ""
        n = Len(wyraz3) / 2
        If n < 2 Then Exit Sub
        wyraz3 = Right(wyraz3, 2) & Left(wyraz3, Len(wyraz3) - 2)
        If Len(wyraz4) > 1 Then wyraz4 = Right(wyraz4, 1) & Left(wyraz4, Len(wyraz4) - 1)
        For o = 1 To Len(wyraz1) / 2
            p = Val(Mid(wyraz1, 2 * o - 1, 2)) + 1
            If p > n Then p = 1
            w = w & Mid(ng, 2 * p + 1, 2)
        Next o
        wyraz1 = w
    End Sub

    ''' <summary>
    ''' Obraca cykl, aż na miejscu num1 (i num2, gdy nie jest 0) stoi planeta z gałęziami (cyfra
    ''' w wyraz4 różna od 0).
    ''' </summary>
    Public Sub cyklujPlanete()
        Dim r As Short
        For r = 1 To Len(wyraz4)
            If Mid(wyraz4, num1, 1) <> "0" And (num2 = 0 OrElse Mid(wyraz4, num2, 1) <> "0") Then Exit Sub
            cyklujRaz()
        Next r
    End Sub

    ''' <summary>
    ''' Obraca cykl, aż miejsca od num1 do num2 (samo num1, gdy num2 = 0) są dziurami - członkami
    ''' bez gałęzi (cyfra 0 w wyraz4).
    ''' </summary>
    Public Sub cyklujDziure()
        Dim r, p As Short
        For r = 1 To Len(wyraz4)
            For p = num1 To Math.Max(num1, num2)
                If Mid(wyraz4, p, 1) <> "0" Then Exit For
            Next p
            If p > Math.Max(num1, num2) Then Exit Sub
            cyklujRaz()
        Next r
    End Sub

    ''' <summary>
    ''' num2 - najdłuższy ciąg sąsiednich (po okręgu) planet z gałęziami w wyraz4; cykl obracany
    ''' tak, by ten ciąg leżał środkiem na miejscu 1 (dla 3: n, 1, 2; dla 5: n - 1 .. 3).
    ''' </summary>
    Public Sub cyklujDwójkowoPlanety()
        Dim pocz As Short
        num2 = najdluzszyCiag(False, pocz)
        If InStr(wyraz4, "0") = 0 Then num2 = Len(wyraz4)
        If num2 > 0 And num2 < Len(wyraz4) Then obrocNaSrodek(num2, pocz)
    End Sub

    ''' <summary>
    ''' num3 - najdłuższy ciąg sąsiednich (po okręgu) dziur w wyraz4; cykl obracany jak w
    ''' cyklujDwójkowoPlanety.
    ''' </summary>
    Public Sub cyklujDwójkowoDziury()
        Dim pocz As Short
        num3 = najdluzszyCiag(True, pocz)
        If num3 > 0 Then obrocNaSrodek(num3, pocz)
    End Sub

    ' Długość najdłuższego ciągu sąsiednich (po okręgu) dziur (cyfra 0 w wyraz4) albo planet z
    ' gałęziami; pocz - jego pierwsze miejsce.
    Private Function najdluzszyCiag(ByVal dziury As Boolean, ByRef pocz As Short) As Short
        Dim n, p, q, dl, naj As Short
        n = Len(wyraz4) : pocz = 1
        For p = 1 To n
            If (Mid(wyraz4, p, 1) = "0") = dziury And (Mid(wyraz4, (p + n - 2) Mod n + 1, 1) = "0") <> dziury Then
                dl = 0 : q = p
                Do While (Mid(wyraz4, q, 1) = "0") = dziury And dl < n
                    dl += 1 : q = q Mod n + 1
                Loop
                If dl > naj Then naj = dl : pocz = p
            End If
        Next p
        Return naj
    End Function

    ' Obraca cykl, aż ciąg dl miejsc od pocz leży środkiem na miejscu 1.
    Private Sub obrocNaSrodek(ByVal dl As Short, ByVal pocz As Short)
        Dim n, r As Short
        n = Len(wyraz4)
        For r = 1 To (n - Int((dl - 1) / 2) + 1 - pocz + 2 * n) Mod n
            cyklujRaz()
        Next r
    End Sub

    ''' <summary>
    ''' wyraz5 - bieżące miejsca w cyklu grupy h (po 2 znaki, z wyraz1), do których dochodzą
    ''' planety nierządzone wprost przez członka cyklu; pusty, gdy grupa takich nie ma.
    ''' </summary>
    Public Sub BadajDowieszki(ByVal h As Short)
        wyraz5 = ""
        If ilepo(h) > 0 Then wyraz5 = wyraz1
    End Sub

    ''' <summary>
    ''' Najbliższe (od 7 dni wstecz do 7 dni naprzód) nowiu lub pełni z Słońcem przy węźle
    ''' Księżyca (nów do 18°, pełnia do 12°): lupZac - "Zaćmienie Słońca" lub "Zaćmienie
    ''' Księżyca", LupData - data, wypisane od bieżącego miejsca. Bez zaćmienia oba są puste.
    ''' </summary>
    Public Sub badajZacme(ByVal graph As Graphics)
        Dim elong, dni, odl As Double
        Dim cel As Short
        Dim dzien As Date
        lupZac = Nothing : LupData = Nothing
        elong = s(2) - s(1) : elong -= 360 * Int(elong / 360)
        For cel = 0 To 180 Step 180
            dni = (cel - elong) / 12.190749 : dni -= 29.530589 * Int((dni + 14.765) / 29.530589)
            If Math.Abs(dni) <= 7 Then
                odl = s(1) + 0.985647 * dni - s(15) + 0.052954 * dni : odl -= 180 * Int(odl / 180)
                If odl > 90 Then odl = 180 - odl
                If cel = 0 And odl < 18 Then lupZac = "Zaćmienie Słońca"
                If cel = 180 And odl < 12 Then lupZac = "Zaćmienie Księżyca"
                If lupZac <> Nothing Then
                    dzien = DateSerial(y, m, d).AddHours(g).AddMinutes(f).AddDays(dni)
                    LupData = Mid(ng, 2 * dzien.Day + 1, 2) & "." & Mid(ng, 2 * dzien.Month + 1, 2) & "." & dzien.Year.ToString
                    Exit For
                End If
            End If
        Next cel
        If lupZac <> Nothing Then
            hName("Arial") : hSize(9)
            hprint("", graph)
            kredka(12)
            hprint(lupZac & " " & LupData, graph)
            kredka(16)
        End If
    End Sub

    ''' <summary>
    ''' Bieg jałowy Księżyca: soljał daje chwilę wejścia Księżyca w następny znak, tranjał szuka do
    ''' tej chwili aspektów Księżyca (wybranych przez jałowy). Bez aspektu (jał = 0) lupJal podaje
    ''' koniec biegu jałowego i jest wypisany od bieżącego miejsca. Data, czas i pozycje wracają
    ''' potem do stanu sprzed wywołania.
    ''' </summary>
    Public Sub badajJałowy(ByVal graph As Graphics)
        Dim zy, zm, zd, zg, zf, zskd As Short
        Dim zsc, zzm, koniec As String
        Dim zjd, zv, zs(27), zw(27) As Double
        Dim p As Short
        lupJal = Nothing
        zy = y : zm = m : zd = d : zg = g : zf = f : zskd = skd : zsc = sc : zzm = zmiana : zjd = jd : zv = v
        For p = 1 To 27 : zs(p) = s(p) : zw(p) = w(p) : Next p
        datajul() : gdwa() : uni()
        j1 = jd
        y1bior = y : m1bior = m : d1bior = d : g1bior = g : f1bior = f : s1bior = sc
        soljał()
        koniec = Mid(ng, 2 * d + 1, 2) & "." & Mid(ng, 2 * m + 1, 2) & " " & Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
        datajul() : gdwa() : uni()
        j2 = jd
        iko = Int(1440 * (j2 - j1))
        tranjał()
        y = zy : m = zm : d = zd : g = zg : f = zf : skd = zskd : sc = zsc : zmiana = zzm : jd = zjd : v = zv
        For p = 1 To 27 : s(p) = zs(p) : w(p) = zw(p) : Next p
        If jał = 0 Then
            lupJal = "Księżyc jałowy do " & koniec
            hName("Arial") : hSize(9)
            hprint("", graph)
            kredka(12)
            hprint(lupJal, graph)
            kredka(16)
        End If
    End Sub

    ''' <summary>
    ''' Opisy tranzytów i progresji z okresu: surowe zapisy Opis.tra z TranAspekty (opistra na
    ''' początku okresu z polem "~", tranInter przy każdym przejściu: 0 - aspekt dokładny, orb -
    ''' wejście lub wyjście z orbu) zbiera według planety, domu lub aspektu i punktu radiksu,
    ''' w kolejności czasu, przez tranBadajDomy i tranBadajAspekty do nowego Opis.tra (FileNum2).
    ''' </summary>
    Public Sub tranPliki()
        Dim n, p As Integer
        Dim rodz(), pole() As String
        Dim dz(), ms(), rk(), pln(), kd(), pkt() As Short
        Dim wyr As String = "", zn As String = ""
        Dim dd, mm, rr, pp, kk2, jj As Short
        n = 0
        ReDim rodz(100), pole(100), dz(100), ms(100), rk(100), pln(100), kd(100), pkt(100)
        If FileNum > 0 Then FileClose(FileNum)
        FileNum = FreeFile()
        FileOpen(FileNum, Application.StartupPath & "\Opis.tra", OpenMode.Input)
        Do Until EOF(FileNum)
            Input(FileNum, wyr) : Input(FileNum, dd) : Input(FileNum, mm) : Input(FileNum, rr) : Input(FileNum, zn)
            Input(FileNum, pp) : Input(FileNum, kk2)
            If wyr = "DOMY" Then jj = 0 Else Input(FileNum, jj)
            n += 1
            If n > UBound(rodz) Then ReDim Preserve rodz(n + 100), pole(n + 100), dz(n + 100), ms(n + 100), rk(n + 100), pln(n + 100), kd(n + 100), pkt(n + 100)
            rodz(n) = wyr : dz(n) = dd : ms(n) = mm : rk(n) = rr : pole(n) = Trim(zn) : pln(n) = pp : kd(n) = kk2 : pkt(n) = jj
        Loop
        FileClose(FileNum) : FileNum = 0

        FileNum2 = FreeFile()
        FileOpen(FileNum2, Application.StartupPath & "\Opis.tra", OpenMode.Output)
        ReDim znak(15)
        ' domy: planeta, potem czas
        lb = 0 : ld = 0 : lp = 0 : ret = "n" : ly = 0
        For i = 1 To 17
            For p = 1 To n
                If rodz(p) = "DOMY" And pln(p) = i Then
                    j = kd(p) : des = dz(p) : mes = ms(p) : ys = rk(p)
                    tranBadajDomy()
                End If
            Next p
        Next i
        If ld <> 0 Then lb = 1 : i = 0 : tranBadajDomy()
        ' aspekty: planeta, aspekt, punkt radiksu, potem czas
        lb = 0 : l = 0 : ld = 0 : lp = 0 : lk = 0 : la = 0
        For i = 1 To 17
            For k = 1 To 7
                For j = 1 To 17
                    For p = 1 To n
                        If rodz(p) <> "DOMY" And pln(p) = i And kd(p) = k And pkt(p) = j Then
                            des = dz(p) : mes = ms(p) : ys = rk(p) : znaczek = pole(p)
                            tranBadajAspekty()
                        End If
                    Next p
                Next j
            Next k
        Next i
        If ld > 0 Then lb = 3 : tranBadajAspekty()
        FileClose(FileNum2) : FileNum2 = 0
    End Sub

End Module
