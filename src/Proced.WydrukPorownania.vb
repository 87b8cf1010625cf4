' Draws the aspect table that compares two horoscopes, A and B, and holds four helpers. trapro
' prints the A and B titles, runs trapor, ileasp and aspekty, then draws a lower-triangular grid:
' the first shown planet heads the first column, and each later planet gets a row with one cell
' for every earlier shown planet, until 13 rows are printed. uni shifts jd by dte and recomputes v
' and tn. upartyjas gives overlapping positions rising stack levels and keeps the highest level in
' amax. verdat sets juld and the month length wd, and wczytajFige unpacks the figa byte into
' Boolean flags. All of them share module-level state (horoskop, the wys* and fig* flags, s1/s2,
' av/ay/gr), so these globals must be set before the calls.
Partial Module Proced

    ''' <summary>
    ''' In the arithmetic below a True comparison counts as -1, so "- 4 * (cond)" adds 4 when cond
    ''' holds. Call order matters: trapor runs with l = 0 before aspekty runs with l = 1, and the
    ''' grid drawn afterwards reads av, ay and gr, which aspekty is called just before to compute.
    ''' </summary>
    Public Sub trapro(ByVal graph As System.Drawing.Graphics)
        'wydruk tytulu nieradix dla form 2 - trapor
        Dim l1, l2, i, k, po As Integer
        Dim wkk, whk, whi, ko, px, py As Single

        '-ramka
        If (orient And Not drukuj) Then ' ramka dla wydruku poziomego z wykorzystaniem ekranu
            ' When orient is set and drukuj is not (the on-screen landscape case), the bracket
            ' next to the titles goes at the upper coordinates; in every other case it goes at the
            ' lower pair.
            hline(55, 470, 75, 470, graph)
            hline(55, 470, 55, 490, graph)

        Else
            hline(123, 448, 146, 448, graph)
            hline(123, 448, 123, 468, graph)

        End If

        '-wydruk horoskop A
        hName("Arial")
        hSize(10)
        ' The title offsets follow the same rule: with the condition true, x is 81 + 4 = 85 and y
        ' is 21 + 1.5 - 10.5 = 12.
        hlocate(81 - 4 * (orient And Not drukuj), 21 + 1.5 + 10.5 * (orient And Not drukuj))
        hprint("A - ", graph)
        hlocate(81 - 4 * (orient And Not drukuj), 21 + 4.7 + 10.5 * (orient And Not drukuj))

        If horoskop = LCase(nieradix) Then
            hprint(horoskop, graph)
        ElseIf horoskop = "tranzegar" Then
            If orient And Not drukuj Then
                hprint("zegar", graph)
            Else
                hprint("zegar tranzytowy", graph)
            End If
        End If

        '-wydruk horoskop B
        hlocate(86.7 - 4 * (orient And Not drukuj), 18 + 9.9 * (orient And Not drukuj))
        hprint("B - " & LCase(nieradixA), graph)

        ' The form number is set before trapor, which runs for horoscope A with l = 0.
        AktForm = 2

        '-wydruk A
        l = 0
        trapor(graph)

        '-wydruk aspektow na dole
        ileasp(graph)

        'wczytanie danych o horoskopie B
        l = 1
        ' If aspdom is set, only the A part and the bottom aspect list are drawn; the comparison
        ' grid is skipped.
        If aspdom Then Exit Sub
        wh = 0
        aspekty() 'obliczenie aspektow!!!

        '-inicjalizacja aspektow uzywanych
        For i = 1 To 7
            ' ha(1..7) tallies how many grid cells carry each av code from 1 to 7, and it is
            ' filled later in the cell loop.
            ha(i) = 0
        Next

        '-ustalenie poczatku kolumn
        po = 186
        ko = 33.6
        '-ustalenie szerokosci i wys kolumn

        '-szerokosc kolumny
        If Left(horoskop, 10) = "planetoidy" Then
            ' In asteroid mode the cells grow when objects are hidden: with exactly one of wysCer
            ' or wysEri set, wkk = 24.61 + 4.92 = 29.53 and whk = 31 + 6.2 = 37.2; with both set,
            ' wkk = 36.91 and whk = 46.5.
            wkk = 24.61 - 4.92 * (wysCer And Not wysEri Or Not wysCer And wysEri) - 12.3 * (wysCer And wysEri)
            whk = 31 - 6.2 * (wysCer And Not wysEri Or Not wysCer And wysEri) - 15.5 * (wysCer And wysEri)
        Else
            wkk = 19
            whk = 24
        End If

        '-wysokosc wiersza
        If Left(horoskop, 10) = "planetoidy" Then
            ' Each True flag adds 0.5, so whi is 0, 0.5 or 1.0 in asteroid mode.
            whi = -0.5 * (wysCer) - 0.5 * (wysEri)
        Else
            whi = 0.5
        End If

        '-ustalenie planety na poczatku kolumny
        li = 0
        ' The header glyph is placed before the search loop, which prints it at this spot.
        hlocate(ko + wkk / 11 + 0.7 * (Left(horoskop, 10) = "planetoidy"), whi + 1.5 - 0.5 * (Left(horoskop, 10) = "planetoidy"))
        hName("Astrolog1")

        ' The upper bound is 20 normally and 20 - 14 = 6 in asteroid mode. This loop finds the
        ' first shown object, prints it as the head of the first column and leaves l1 on it so
        ' that the next loop starts one index later.
        For l1 = 1 To 20 + 14 * (Left(horoskop, 10) = "planetoidy")
            If Left(horoskop, 10) = "planetoidy" Then
                '-pomijanie wybranych planetoid
                If (l1 = 1 And wysCer) Or (l1 = 6 And wysEri) Then
                    Continue For
                End If
                '-wydruk planetoidy
                hSize(16)
                barwa2(17)
                hprint(Mid(planetoidy, l1, 1), graph)
                ' li starts as the number of indices passed before the first shown object, e.g. 1
                ' when Ceres at index 1 is hidden.
                li = l1 - 1
                '-wyjscie gdy napotkamy pierwsza wybrana planete
                Exit For
            ElseIf WybranaPlaneta(tpd, l1) = True Then
                '-wydruk planet
                hSize(11)
                barwa2(l1)
                hprint(Mid(pla, l1, 1), graph)
                li = l1 - 1
                '-wyjscie gdy napotkamy pierwsza wybrana planete
                Exit For
            End If
        Next

        ' k counts the rows actually drawn. It sets each row's title position and ends the drawing
        ' at 13 rows.
        k = 0
        '-wydruk na linii srodkowej
        For l1 = (l1 + 1) To 20 + 14 * (Left(horoskop, 10) = "planetoidy")
            If Left(horoskop, 10) = "planetoidy" And _
            ((l1 = 1 And wysCer) Or (l1 = 6 And wysEri)) Then 'czy istnieje planeta
                ' These skip tests must stay identical to the ones in the inner l2 loop; otherwise
                ' row and column numbering would disagree.
                li = li + 1
            ElseIf Not WybranaPlaneta(tpd, l1) And Not Left(horoskop, 10) = "planetoidy" Then
                '-wydruk do docelowego arkusza tylko wybranych planet
                li = li + 1
            ElseIf Not Left(horoskop, 10) = "planetoidy" And _
            (l1 = 6 And Not wysCer Or l1 = 12 And Not wysEri Or _
            l1 = 16 And Not wysCzK Or l1 = 17 And Not wysChi Or l1 = 19 And Not wysVtx Or l1 = 20 And Not wysPkt) Then
                '-pomijanie planetoid - (chiron, lilith, czarny ksiezyc, ...) jesli nie wybrane
                li = li + 1
            ElseIf (l1 = 6 Or l1 = 11 Or l1 = 12 Or l1 = 17) And _
            ((yy1 < -1) Or (yy1 >= 2500)) And _
            Not (lw = "%" Or lw = "k" Or (typ > 2 And _
            (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili"))) Then
                '-pomijanie planetoid poza zakresem dat
                li = li + 1
            ElseIf bezdom1 = "t" And _
            (l1 = 13 Or l1 = 14 Or l1 > 18) Then
                '-pomijanie puntow bez domow
                li = li + 1
            Else
                'wydruk pojedynczej planety z horoskopu

                k = k + 1
                '-wydruk tytulu planety
                hlocate(ko + wkk / 5.5 * (k + 0.5), 1)
                hSize(7.5)
                ' lj counts the visible columns in this row. Each skipped l2 undoes the increment,
                ' so cell x positions stay packed.
                lj = 0

                '-wydruk kratek planet
                For l2 = 1 To l1 - 1
                    lj = lj + 1
                    ' In asteroid mode the first coordinate shifts by +0.3, because the comparison
                    ' counts as -1.
                    px = ko + wkk / 5.5 * (k + 0.5) - 0.3 * (Left(horoskop, 10) = "planetoidy")
                    py = kolumna

                    If Left(horoskop, 10) = "planetoidy" And _
                    ((l2 = 1 And wysCer) Or (l2 = 6 And wysEri)) Then 'czy istnieje planeta
                        lj = lj - 1
                    ElseIf Not WybranaPlaneta(tpd, l2) And Not _
                    Left(horoskop, 10) = "planetoidy" Then
                        lj = lj - 1
                    ElseIf Not Left(horoskop, 10) = "planetoidy" And _
                    (l2 = 6 And Not wysCer Or l2 = 12 And Not wysEri Or _
                    l2 = 16 And Not wysCzK Or l2 = 17 And Not wysChi Or l2 = 19 And Not wysVtx Or l2 = 20 And Not wysPkt) Then
                        '-puste miejsca przed planetami, ktore sa nie wyswietlane
                        '-pomijanie planetoid - (chiron, lilith, czarny ksiezyc, ...) jesli nie wybrane
                        lj = lj - 1
                    ElseIf (l2 = 6 Or l2 = 11 Or l2 = 12 Or l2 = 17) And _
                    ((yy1 < -1) Or (yy1 >= 2500)) And _
                    Not (lw = "%" Or lw = "k" Or (typ > 2 And _
                    (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili"))) Then
                        '-pomijanie planetoid poza zakresem dat
                        lj = lj - 1
                    ElseIf bezdom1 = "t" And _
                    (l2 = 13 Or l2 = 14 Or l2 > 18) Then
                        '-pomijanie puntow bez domow
                        '-puste miejsca przed planetami, ktore sa nie wyswietlane
                        lj = lj - 1
                    Else
                        ' Only av codes 1 to 15 get a cell glyph; 0 or larger values leave the
                        ' cell empty.
                        If av(l1, l2) > 0 And av(l1, l2) < 16 Then
                            '-wydruk kolorowych kratek
                            If kolAsp Then
                                mx = 4 + whk * (lj - 1)
                                ny = po + wkk * (l1 - 1 - li)

                                ' Colour by code: 1 gives yellow; 4, 6 and 7 give red; 2, 3 and 5
                                ' give green; any other code in range gives light grey. barwa is
                                ' reset to black right after the fill, so the glyph is not drawn
                                ' in the fill colour.
                                If av(l1, l2) = 1 Then
                                    'koniunkcja - kolor zolty
                                    barwa = System.Drawing.Color.FromArgb(255, 255, 128)
                                ElseIf av(l1, l2) = 4 Or av(l1, l2) = 6 Or av(l1, l2) = 7 Then
                                    'kolor czerwony
                                    barwa = System.Drawing.Color.FromArgb(255, 128, 128)
                                ElseIf av(l1, l2) = 2 Or av(l1, l2) = 3 Or av(l1, l2) = 5 Then
                                    'kolor zielony
                                    barwa = System.Drawing.Color.FromArgb(128, 255, 128)
                                Else
                                    'kolor szary
                                    barwa = System.Drawing.Color.LightGray
                                End If
                                hprostokatpelny(mx, ny, mx - whk, ny - wkk, graph)
                                barwa = System.Drawing.Color.Black
                            Else
                                ' Without coloured cells, barwa1 sets the ink from the av code
                                ' instead.
                                barwa1(av(l1, l2))
                            End If

                            '-wydruk aspektow dla danej planety
                            If av(l1, l2) < 8 Then
                                ' Codes below 8 are tallied, and they print larger and in bold
                                ' than codes 8 to 15.
                                ha(av(l1, l2)) = ha(av(l1, l2)) + 1
                                hlocate(px + 0.5 * (Left(horoskop, 10) = "planetoidy") - 0.7, _
                                py + whi - 1 * (Left(horoskop, 10) = "planetoidy"))
                                hSize(14 - 2 * (Left(horoskop, 10) = "planetoidy"))
                                hBold(True)
                            Else
                                hlocate(px + 0.2 * (Left(horoskop, 10) = "planetoidy") - 0.3, _
                                py + whi + 1 - 0.8 * (Left(horoskop, 10) = "planetoidy"))
                                hSize(11)
                            End If

                            '-wydruk aspektow na kolorowych kratkach
                            hName("Astrolog1")
                            ' The glyph is the av-th character of kk, so kk must be at least 15
                            ' characters long.
                            hprint(Mid(kk, av(l1, l2), 1), graph)

                            hName("Arial")
                            hBold(False)
                            hSize(7.5)
                            If kolAsp Then
                                barwa = System.Drawing.Color.Black
                            Else
                                barwa = atrament
                            End If

                            ' The number below the glyph is underlined when gr(l1, l2) is 1.
                            hUnder(gr(l1, l2) = 1)

                            hlocate(px - 0.3 - 0.1 * (Left(horoskop, 10) = "planetoidy"), _
                            py + whi + 2.4 - 1.4 * (Left(horoskop, 10) = "planetoidy"))
                            ' Str puts a leading space before positive numbers, so Right keeps one
                            ' digit, or two when ay is 10. For example, 7 prints "7", 10 prints
                            ' "10" and 13 prints "3".
                            hprint(Right(Str(ay(l1, l2)), 1 - (ay(l1, l2) = 10)), graph)

                            hUnder(False)
                            hName("Astrolog1")
                        End If

                        ' The second coordinate moves by whk/7, about 3.43 when whk is 24, before
                        ' the next column.
                        hlocate(px, py + 0.1429 * whk)

                    End If
                Next l2

                '-wydruk nazwy planety
                hlocate(px + 0.8 * (Left(horoskop, 10) = "planetoidy") + 0.6 * (Left(horoskop, 10) = "planetoidy" And l1 = 4), _
                kolumna + whi - 0.5 * (Left(horoskop, 10) = "planetoidy") + 0.5)

                hName("Astrolog1")
                If Left(horoskop, 10) = "planetoidy" Then
                    ' In asteroid mode the glyph at index 6 prints at size 15 and the others at
                    ' 16.
                    hSize(16 + (l1 = 6))
                    barwa2(17)
                    hprint(Mid(planetoidy, l1, 1), graph)
                Else
                    hSize(11)
                    barwa2(l1)
                    hprint(Mid(pla, l1, 1), graph)
                End If

            End If

            '-zakonczenie gdy mamy 13 planet
            If k = 13 Then Exit For
        Next l1

        '-wydruk tabelki aspektow

        'tabelka
        barwa = atrament
        ' Before ileasp runs again, the ink is set to atrament so that the grid lines use it.
        ileasp(graph)

        po = 186
        ko = 44

        ' The grid is a staircase: the horizontal line at row l2 runs from x = 4 to 4 +
        ' whk*(l2+1), and the last one stops at 4 + whk*(k+1). The vertical line at x = 4 + whk*l2
        ' starts one row above row l2 (at po when l2 = 0) and runs to the bottom. With k = 2, wkk
        ' = 19 and whk = 24, the horizontals are at y = 186, 205, 224 and 243, and the verticals
        ' are at x = 4, 28, 52 and 76.
        For l2 = 0 To k + 1
            hline(4, po + wkk * l2, (4 + whk * (l2 + 1)) + whk * (l2 = k + 1), _
            po + wkk * l2, graph)
            hline(4 + whk * l2, po + wkk * (l2 - 1) - wkk * (l2 = 0), _
            4 + whk * l2, po + (k + 1) * wkk, graph)
        Next

        ' In asteroid mode the label moves 2 + whi further along the second coordinate.
        hlocate(35, 5.5 - (2 + whi) * (Left(horoskop, 10) = "planetoidy"))
        hSize(10)
        hName("Arial")

        ' The label's text comes from horoskop; some sub-cases are then chosen by odkryj, lw, bw
        ' or har, and a combination not listed prints nothing.
        If horoskop = LCase(nieradix) Then
            hprint(LCase(nieradix), graph)
        ElseIf Left(horoskop, 10) = "planetoidy" Then
            hprint("planetoidy", graph)
        ElseIf horoskop = "tranefem" Then
            If odkryj = "zacma" Then
                hprint("zaćmienie", graph)
            ElseIf odkryj = "fazy" Then
                hprint("faza", graph)
            End If
        ElseIf horoskop = "doradixu" Then
            If lw = "t" Then
                If bw = "1" Then
                    hprint("solariusz", graph)
                ElseIf bw = "2" Then
                    hprint("lunariusz", graph)
                Else
                    hprint("planetariusz", graph)
                End If
            ElseIf lw = "o" Then
                hprint("progresje", graph)
            ElseIf lw = "j" Then
                hprint("dyrekcje", graph)
            ElseIf lw = "h" Then
                hprint("harmoniczna 1/" & Trim(Str(har)), graph)
            ElseIf lw = "#" Then
                hprint("poczęcie", graph)
            End If
        ElseIf horoskop = "tranzegar" Then
            hprint("zegar", graph)
        ElseIf horoskop = "harmontra" Then
            hprint("tranzyty harmoniczne", graph)
        ElseIf Left(horoskop, 9) = "harmondyr" Then
            hprint("dyrekcje harmoniczne", graph)
        ElseIf Left(horoskop, 7) = "szukAsp" Then
            hprint(LCase(nieradix), graph)
        End If
    End Sub

    '****************************************
    '***** obliczanie julian universal ******
    '****************************************
    Sub uni()
        ' v and tn are computed before dete is called, so dete sees them for the uncorrected jd;
        ' when unic is not 1, dte is zeroed and jd is left as it is.
        If unic = 1 Then
            v = jd - 2451545
            tn = v / 36525
            dete()
            jd = jd + dte
        Else
            dte = 0
        End If

        ' The values are recomputed from the corrected jd: v is the day count from JD 2451545
        ' (J2000.0) and tn = v/36525, so jd = 2451545 + 36525 gives tn = 1.
        v = jd - 2451545
        tn = v / 36525
    End Sub

    ''' <summary>
    ''' Each shown object l1 gets the lowest level ap(l1) at which no earlier shown object on the
    ''' same level lies within p1 degrees of it. amax ends as the highest level used, and 0 means
    ''' there were no overlaps.
    ''' </summary>
    Sub upartyjas()
        '-zliczanie kolizji na polach nakladajacych sie aspektow
        Dim l1, l2, p1 As Integer
        ' The array covers indices 0 to 18, which is needed because horarna starts at index 0 (1 +
        ' True).
        Dim ap(18) As Integer
        amax = 0
        For l1 = 1 + (horoskop = "horarna") To 18
            ap(l1) = 0
            '-pomijanie niewybranych planetoid
            If l1 = 6 And Not wysCer Or l1 = 12 And Not wysEri Or l1 = 16 And Not wysCzK Or l1 = 17 And Not wysChi Then
                Continue For
            End If
            ' With typ = 1 the s1, bezdom1, lw, ir1 and ip1 values are used; any other typ uses
            ' s2, bezdom2, nieradixA, ir2 and ip2. A position of 1000 in s1 or s2 makes indices 6,
            ' 11, 12 and 17 count as absent.
            If typ = 1 Then
                If (l1 = 6 Or l1 = 11 Or l1 = 12 Or l1 = 17) And s1(l1) = 1000 Then
                    Continue For
                ElseIf l1 = 13 And Not bezdom1 = "m" And Not lw = "k" Or l1 = 14 And Not bezdom1 = "a" Then
                    Continue For
                ElseIf lw = "%" And (l1 > 12 Or ir1 = 1 And (l1 > ip1 + (l1 = 12) Or l1 = 6 And ip1 < 12)) Then
                    Continue For
                End If
            Else
                If (l1 = 6 Or l1 = 11 Or l1 = 12 Or l1 = 17) And s2(l1) = 1000 Then
                    Continue For
                ElseIf l1 = 13 And Not bezdom2 = "m" And Not nieradixA = "Kontakt" And Not _
                nieradixA = "Wektor chwili" Or l1 = 14 And Not bezdom2 = "a" Then
                    Continue For
                ElseIf nieradixA = "Projekt" And (l1 > 12 Or ir2 = 1 And (l1 > ip2 + (l1 = 12) Or l1 = 6 And ip2 < 12)) Then
                    Continue For
                End If
            End If

powtorz:
            ' The skip tests for l2 repeat those for l1, so that hidden objects cannot push a
            ' visible one up a level.
            For l2 = 1 + (horoskop = "horarna") To l1 - 1
                'pomijanie samego siebie
                'pomijanie wybranych planetoid
                If l1 <> l2 Then
                    If l2 = 6 And Not wysCer Or l2 = 12 And Not wysEri Or l2 = 16 And Not wysCzK Or l2 = 17 And Not wysChi Then
                        Continue For
                    End If
                    If typ = 1 Then
                        If (l2 = 6 Or l2 = 11 Or l2 = 12 Or l2 = 17) And s1(l2) = 1000 Then
                            Continue For
                        ElseIf l2 = 13 And Not bezdom1 = "m" And Not lw = "k" Or l2 = 14 And Not bezdom1 = "a" Then
                            Continue For
                        ElseIf lw = "%" And (l2 > 12 Or ir1 = 1 And (l2 > ip1 + (l2 = 12) Or l2 = 6 And ip1 < 12)) Then
                            Continue For
                        End If
                    Else
                        If (l2 = 6 Or l2 = 11 Or l2 = 12 Or l2 = 17) And s2(l2) = 1000 Then
                            Continue For
                        ElseIf l2 = 13 And Not bezdom2 = "m" And Not nieradixA = "Kontakt" And Not nieradixA = "Wektor chwili" Or l2 = 14 And Not bezdom2 = "a" Then
                            Continue For
                        ElseIf nieradixA = "Projekt" And (l2 > 12 Or ir2 = 1 And (l2 > ip2 + (l2 = 12) Or l2 = 6 And ip2 < 12)) Then
                            Continue For
                        End If
                    End If

                    If typ = 1 Or (nrkol = 1 And typ > 1) Then

                        ' The spacing p1 widens with the level: levels 0 to 7 give 8, 9, 10, 12,
                        ' 15, 20, 30 and 45 degrees, and indices above 14 take 1 less.
                        p1 = 8 + ap(l1) + (l1 > 14) - (ap(l1) > 2) - 2 * (ap(l1) > 3) - 4 * (ap(l1) > 4) - 9 * (ap(l1) > 5) - 14 * (ap(l1) > 6)

                        'przyblizony orb - sprawdzic
                        If ap(l1) = ap(l2) And (Math.Abs(s1(l1) - s1(l2)) < p1 Or _
                        Math.Abs(s1(l1) - s1(l2)) > 360 - p1) Then
                            ap(l1) = ap(l1) + 1
                            ' The scan restarts from the first l2, because raising ap(l1) can
                            ' create a clash with an object that has already been passed. Every
                            ' restart raises ap(l1), and each l2 keeps a fixed level, so the loop
                            ' ends.
                            GoTo powtorz
                        End If

                    Else 'zwykle - jednolinijkowe

                        ' In the other branch p1 is simply 9 + ap(l1). The wrap test catches
                        ' clashes across 0°: for example, 359 and 3 give a difference of 356,
                        ' which is more than 360 - 9.
                        p1 = 9 + ap(l1)

                        'przyblizony orb - sprawdzic
                        If ap(l1) = ap(l2) And (Math.Abs(s2(l1) - s2(l2)) < p1 Or _
                        Math.Abs(s2(l1) - s2(l2)) > 360 - p1) Then
                            ap(l1) = ap(l1) + 1
                            GoTo powtorz
                        End If
                    End If

                End If
            Next
            ' amax only grows, and it is reset at entry, so each call starts from zero.
            If ap(l1) > amax Then amax = ap(l1)
        Next l1

    End Sub

    ''' <summary>
    ''' wd is 30, plus 1 for even m from 8 up and for odd m below 8, while m = 2 gives 28 or 29. In
    ''' the leap test the 100 and 400 rules apply only when juld is False: y = 1900 gives 28 unless
    ''' juld is set, and y = 2000 gives 29.
    ''' </summary>
    Sub verdat()
        ' juld is True up to the switch date tested here and False after it, so verdat must run
        ' before wd is used.
        If (y > 1582 Or (y = 1582 And m > 10) Or (y = 1582 And m = 10 And d > 4)) Then
            juld = False
        Else
            juld = True
        End If

        'miesiac z przestepnym rokiem - Luty ma 29 dni
        wd = CByte(30 + CShort((m / 2 = Int(m / 2))) * CShort((m >= 8)) + _
        CShort((m = 2)) * ((CShort((y / 4 = Int(y / 4))) - _
        CShort((y / 100 = Int(y / 100)) And (Not juld))) + _
        CShort((y / 400 = Int(y / 400)) And (Not juld)) + 2) + _
        CShort((m < 8)) * CShort((Not m / 2 = Int(m / 2))))
    End Sub

    ''' <summary>
    ''' Bits of figa are tested from the highest value down: 64 sets ufp, 32 figEri, 16 figCer, 8
    ''' figChi, 4 figCzK, 2 figWez and 1 figAMC. For example, 37 sets figEri, figCzK and figAMC (32
    ''' + 4 + 1).
    ''' </summary>
    Sub wczytajFige()

        Dim figa_w As Byte
        ' figa is reduced as each bit is taken off, so a copy is kept to restore it.
        figa_w = figa

        ' The order must run from the highest bit down, because each test assumes that all higher
        ' bits have already been removed.
        If figa >= 64 Then
            ufp = True : figa = figa - 64
        Else
            ufp = False
        End If

        If figa >= 32 Then
            figEri = True : figa = figa - 32
        Else
            figEri = False
        End If

        If figa >= 16 Then
            figCer = True : figa = figa - 16
        Else
            figCer = False
        End If

        If figa >= 8 Then
            figChi = True : figa = figa - 8
        Else
            figChi = False
        End If

        If figa >= 4 Then
            figCzK = True : figa = figa - 4
        Else
            figCzK = False
        End If

        If figa >= 2 Then
            figWez = True : figa = figa - 2
        Else
            figWez = False
        End If

        If figa = 1 Then
            figAMC = True
        Else
            figAMC = False
        End If

        ' The restore leaves figa as it was on entry; only the flags change.
        figa = figa_w

    End Sub

End Module
