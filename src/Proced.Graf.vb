' Draws a period chart onto the given Graphics: a header naming the chosen body and the period,
' then axes and grid lines whose scale depends on the module fields cykl, cw, ld, lw, easp and
' jas, then optional fixed lines for reference positions, then a sampled curve for each body and
' angle, and finally text labels beside the curves. Most of the state lives in module fields.
' After each of the kroki + 1 samples, the date fields d and f advance by krok, and the date
' routines and then pozycjeGraf run, in that order, before the next sample reads s. During
' sampling, local arrays record where each curve enters and leaves the orb and where it stands at
' the last sample; the label passes after the loop read those arrays, together with the occupancy
' tables x and gf, to keep labels from overlapping. A gFlag of 5 leaves early for the data form,
' and a single chosen body with no position jumps straight to the footer.
Partial Module Proced
    Public Sub graf(ByVal parametr As String, ByVal graph As System.Drawing.Graphics)

        ' Indexed by body (up to 153 rows, enough for the midpoint entries) and angle slot 1–7. f1
        ' is 1 while the previous sample lay inside the orb. r3, r4, b1 and b2 are the first
        ' entry, first exit, second entry and second exit converted to text columns.
        Dim r3(153, 7), r4(153, 7), b1(153, 7), b2(153, 7), f1(153, 7) As Integer
        ' nnn holds the text row of each drawn line. x(slot, row) marks label slots already taken,
        ' so labels of close lines shift sideways. dnn flags bodies already warned about as out of
        ' range.
        Dim nnn(20), dnn(17), x(20, 102) As Integer
        Dim kroki, c, e1, fl, d1, f2, j, l, licznik As Integer
        Dim i, g2 As Short
        ' r2 and r5 hold the chart x of the first and second entry into the orb, and r1 and r6
        ' hold the first and second exit. v holds the text row of a curve still inside the orb at
        ' the last sample, or 0.
        Dim r1(153, 7), r2(153, 7), r5(153, 7), r6(153, 7), v(153, 7) As Double
        Dim u, krok, u2, v2, st, zk, e2, kreska, dm As Double

        ' For a year below -1 or from 2500 on, bodies 6, 11, 12 and 17 start out flagged as
        ' already warned, so the out-of-range message in the sampling loop is not shown for them.
        If y < -1 Or y >= 2500 Then dnn(6) = 1 : dnn(11) = 1 : dnn(12) = 1 : dnn(17) = 1
        ' Any call other than "graf0" resets the period to the first half of year yp: cykl 4, cw
        ' "1" and ld 0, starting on 1 January with g and f at 0, and with pw 1 and pew 9 for a
        ' single chosen body. verdat runs after d is set, and its wd is kept as wdp.
        If parametr <> "graf0" Then
            kredka(16)
            cykl = 4 : cw = "1" : pw = 1 : pew = 9
            kredka(16) : ld = 0 : ytd = yp : mtd = 1 : dtd = 1 : y = ytd : m = mtd : d = dtd
            g = 0 : f = 0 : skd = 0 : sc = "0" : d = 1 : verdat() : wdp = wd
        End If
        AktForm = 1 : hName("Arial") : hSize(9)
        ' osobaA prints only when lw is not "f". trans is true only for the duration of the stopka
        ' call.
        If lw <> "f" Then hlocate(1, 1) : osobaA(graph)
        trans = True : stopka(graph) : trans = False
        hSize(10)
        ' Each bracketed comparison counts as -1 when true and 0 when false, so 1.5 * pw * (pw <
        ' 15) subtracts 1.5·pw when pw is below 15. For example, pw = 1 with every other flag
        ' false gives column 48.5.
        hlocate(1, 50 + 1.5 * pw * (pw < 15) + 3 * (lw = "j" And Left(horoskop, 5) <> "okres") + 15 * (Left(horoskop, 11) = "okresharmon" And easp = 0) + 8 * (Left(horoskop, 14) = "okresharmondyr") + 3 * (LCase(Right(horoskop, 3)) = "sol"))
        poziomLogo = -1
        wstawLogo(graph)

        If lw = "t" And easp = 0 Then hprint("A S P E K T Y   T R A N Z Y T O W E", graph)

        hlocate(wiersz, kolumna + 0.75) : hprint("G R A F I C Z N E", graph)
        ' Prints the glyph of body pew, taken from the one-character slot pew of pla in the symbol
        ' font.
        hlocate(wiersz, kolumna + 0.5) : hName("Astrolog1") : hprint(Mid(pla, pew, 1), graph)
        kredka(16) : hlocate(1, kolumna + 0.5)
        ' Names the transit target: bw "1" is body g4, "2" is house g4, and "3" is degree dewu
        ' followed by the sign glyph zod.
        If lw = "t" And easp = 1 Then
            hName("Arial")
            If bw = "1" Then
                hprint("do", graph) : hName("Astrolog1") : hlocate(wiersz, kolumna + 0.5) : hprint(Mid(pla, g4, 1), graph)
            ElseIf bw = "2" Then
                hprint("do domu" & Str(g4), graph)
            ElseIf bw = "3" Then
                hprint("do", graph) : hlocate(wiersz, kolumna + 0.5) : hprint(dewu, graph) : hName("Astrolog1") : hlocate(wiersz + 0.2, kolumna + 0.5) : hprint(zod, graph)
            End If
        End If
        hlocate(1, kolumna) : hName("Arial")
        ' And binds tighter than Or, so this header needs cykl = 6 together with easp = 1, or
        ' aspefem, or lw "t"/"j" with grafik set.
        If (easp = 1 Or aspefem Or (lw = "t" Or lw = "j") And grafik) And cykl = 6 Then
            hlocate(4, 48 - 7 * (aspefem Or lw = "t") + 5 * (lw = "t" And Val(sc) >= 0) - 5.5 * (Left(horoskop, 11) = "okresharmon" And Not aspefem))
            datybiez() : hprint(dzienbiez + "  ", graph)
            strefka(20, graph)
            If Left(horoskop, 11) <> "okresharmon" Then
                If czas = 1 Or czas = 10 Then
                    hlocate(7, 48 - 7 * aspefem)
                    ' Place name with longitude and latitude. Each number n picks the
                    ' two-character field at position 2n + 1 of ng, so degrees and minutes always
                    ' print two characters wide.
                    hprint(mt + "  " + Mid(ng, 2 * l1m + 1, 2) + "°" + Mid(ng, 2 * l2m + 1, 2) + "' " + dg + "  " + Mid(ng, 2 * b1m + 1, 2) + "°" + Mid(ng, 2 * b2m + 1, 2) + "' " + sg, graph)
                End If
            Else
                If czas = 1 Or czas = 10 Or czas = 11 Then
                    hlocate(7, 48 - 7 * aspefem - 5.5 * (Left(horoskop, 11) = "okresharmon" And Not aspefem))
                    hprint(mt + "  " + Mid(ng, 2 * l1m + 1, 2) + "°" + Mid(ng, 2 * l2m + 1, 2) + "' " + dg + "  " + Mid(ng, 2 * b1m + 1, 2) + "°" + Mid(ng, 2 * b2m + 1, 2) + "' " + sg, graph)
                End If
            End If
            ' sciezkaData receives the period text in every branch below: the day, the year, the
            ' half-year, or a span of years.
            sciezkaData = dzienbiezPDF
        ElseIf cw <> "1" Then
            hlocate(4, 65 + 3 * (ytd <= 0) - Len(Str(ytd)) / 2) : hprint("rok ", graph) : sciezkaData = ytd.ToString
        End If
        If cw = "1" And cykl = 4 Then
            hlocate(4, 55.5 + 3 * (ytd <= 0) - Len(Str(ytd)) / 2)
            ' ld picks the half of year ytd, and the same choice sets the sampled length through
            ' kroki further down.
            If ld = 0 Then hprint("1 styczeń - 30 czerwiec", graph) : sciezkaData = "1.01 - 30.06 " + ytd.ToString
            If ld <> 0 Then hprint("1 lipiec - 31 grudzień", graph) : sciezkaData = "1.07 - 31.12 " + ytd.ToString
        End If
        If cykl < 6 Then hprint(Str(ytd), graph)
        If Val(cw) > 2 Then
            ' Last year of a multi-year span. cw "3" gives ytd + 11, cw "4" gives ytd + 24, and cw
            ' "4" with cykl 1 gives ytd + 99, which matches the year labels printed on the axis
            ' below.
            yk = ytd + 24 + 13 * (cw = "3") - 75 * (cykl = 1)
            hprint(" -", graph) : hprint(Str(yk), graph)
            sciezkaData = ytd.ToString + " - " + yk.ToString
        End If
        ' Leap-year flag, with each comparison counting as -1. For 2023 the sum is 2, so h3 = -2.
        ' For 2024 it is -1 + 2, so h3 = -1. For 1900 it is -1 + 1 + 2, so h3 = -2. For 2000 it is
        ' -1 + 1 - 1 + 2, so h3 = -1.
        h3 = -((ytd / 4 = Int(ytd / 4)) - (ytd / 100 = Int(ytd / 100)) + (ytd / 400 = Int(Int(ytd / 100) / 4)) + 2)
        ' Clears both occupancy rows: gf(1, column) holds the label tier used at a column along
        ' the top, and gf(2, row) marks rows taken at the right edge.
        For i = 1 To 134 : gf(1, i) = 0 : gf(2, i) = 0 : Next
        hName("Astrolog1") : hSize(14)
        ' And binds tighter than Or: the sign scale appears for lw "f" with aw "1", or for jas > 0
        ' outside harmonic mode. Sign i sits at height 420 - 30·i, one chart unit per degree, with
        ' a short tick across the axis.
        If lw = "f" And aw = "1" Or jas > 0 And Not Left(horoskop, 11) = "okresharmon" Then
            For i = 1 To 12
                hlocate(104 - 7.22 * i, 5 + 3 * (jas > 0)) : kredka(9)
                hprint(Mid(zzod, i, 1), graph) : kredka(16)
                hline(58 * stm, stn * (420 - 30 * i), 62 * stm, stn * (420 - 30 * i), graph)
            Next
        ElseIf easp = 1 And Not Left(horoskop, 11) = "okresharmon" Then
            ' Each of the seven symbols in kk gets its own barwa1 colour and a row 10.7 units
            ' below the previous one.
            For i = 1 To 7 : barwa1(i)
                hlocate(5.6 * stn * (85.5 - 10.7 * i) / 5.5 - 1, 5.6)
                hprint(Mid(kk, i, 1), graph)
            Next
            kredka(16)
        Else
            ' Orb scale. The curves put an exact angle at 420 and the orb edge at 60. With a 2°
            ' orb, one degree spans 180 units, so the labels 2.0 to 0.0 sit 90 units apart.
            hName("Arial") : hSize(10)
            hlocate(60 * stn / 5.5 - 0.8, 4.5) : hprint("2.0", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph) : hSize(10)
            hlocate(150 * stn / 5.5 - 0.8, 4.5) : hprint("1.5", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph) : hSize(10)
            hlocate(240 * stn / 5.5 - 0.8, 4.5) : hprint("1.0", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph) : hSize(10)
            hlocate(330 * stn / 5.5 - 0.8, 4.5) : hprint("0.5", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph) : hSize(10)
            hlocate(420 * stn / 5.5 - 0.8, 4.5) : hprint("0.0", graph) : hlocate(wiersz - 0.3, kolumna - 0.6) : hSize(12) : hprint("°", graph) : hSize(10)
        End If
        ' The y axis runs from 40 to 420 and the time axis starts at x = 60, scaled by stm and stn
        ' like every coordinate here.
        hline(60 * stm, 40 * stn, 60 * stm, 420 * stn, graph)
        hline(60 * stm, 420 * stn, 1050 * stm, 420 * stn, graph)
        hName("Arial") : hSize(9)
        ' Hourly and half-hourly branch: cykl 5, or aspefem outside day, half-year and harmonic
        ' modes. The tick and label layout here must agree with the krok chosen by the same test
        ' further down.
        If aspefem And cykl <> 4 And cykl <> 6 And Left(horoskop, 11) <> "okresharmon" Or cykl = 5 Then
            verdat()
            If cw = "1" Then
                If ld = 0 Then
                    ' 720 steps at a 48th of a day cover days 1 to 15.
                    kroki = 720
                    For i = 1 To 16 : hlocate(103 - 2 * (jas > 0), 12 * stm * (5 * i) / 7) : hprint(Mid(nd, 2 * i + 1, 2), graph) : Next
                Else
                    ' Second half of the month at 48 steps per day for days 16 to wdp; for
                    ' example, wdp = 31 gives 768 steps. When the month is shorter than 31 days, a
                    ' 1 for the next month's first day follows the last label.
                    kroki = 48 * (wdp - 15)
                    For i = 1 To wdp - 15 : hlocate(103 - 2 * (jas > 0), 12 * stm * (5 * i) / 7) : hprint(Mid(nd, 30 + 2 * i + 1, 2), graph) : Next
                    If wdp < 31 Then hlocate(103 - 2 * (jas > 0), 12 * stm * (5 * (wdp - 14)) / 7 + 0.5) : hprint("1", graph)
                End If
            Else
                ' Whole month at one step per hour, so wdp = 30 gives 720 steps. When the loop
                ' ends, i is wdp + 1, which places the trailing 1 just after the last day.
                kroki = 24 * wdp
                For i = 1 To wdp : hlocate(103 - 2 * (jas > 0), 12 * stm * (5 + 2.5 * i) / 7 - 3.8) : hprint(Mid(nd, 2 * i + 1, 2), graph) : Next
                hlocate(103 - 2 * (jas > 0), 12 * stm * (5 + 2.5 * i) / 7 - 3.8) : hprint(" 1", graph)
            End If
            ' ha1 is the x of the first sample and ha2 the chart units per sample; every curve
            ' point is placed at ha1 + ha2·(sample + fraction).
            ha1 = 60 : ha2 = 1.25
            hlocate(103 - 2 * (jas > 0), 129 + (ld <> 0 And wdp < 31)) : hprint("dzień", graph)
            ' Dotted verticals every 30 units, which is 24 samples at 1.25 units each. The end of
            ' the range shrinks or grows with wdp in the whole-month and second-half cases.
            For j = 90 To 960 + 30 * (cw = "2") * (30 - wdp) - 60 * (wdp - 30) * (ld = 1) Step 30 : hlindot(j * stm, 60 * stn, j * stm, 420 * stn, graph) : Next
            ' Horizontal grid step from the same flags. In the plain orb scale (jas 0, easp 0, no
            ' sign scale) it stays 90, one line per 0.5°. The sign scale gives 30, one per sign.
            For j = 60 To 420 Step 90 + 60 * (lw = "f" And aw = "1" Or jas > 0 And Not Left(horoskop, 11) = "okresharmon") + 30 * (jas = 0 And easp = 1) + 18 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                hlindot((60 + 60 * (jas > 0 And Not Left(horoskop, 11) = "okresharmon") + 24 * (jas > 0 And Left(horoskop, 11) = "okresharmon" And easp = 1)) * stm, j * stn, (990 + 30 * (31 - wdp) * (cw = "2") + 60 * (30.5 - wdp) * (ld = 1) + 30 * (cw = "1" And ld = 0)) * stm, j * stn, graph)
            Next
        Else
            If cykl = 6 Then
                ' Day chart: hour labels 0 to 24 come from the two-character fields of nd. 720
                ' samples of 2 minutes each span the 24 hours.
                For i = 0 To 24
                    hlocate(103 - 2 * (jas > 0), 12 * stm * (4.8 + 3 * i) / 7 + 0.5)
                    hprint(Mid(nd, 2 * i + 1, 2), graph)
                Next
                hlocate(103 - 2 * (jas > 0), 123) : hprint("godz.", graph)
                kroki = 720
            ElseIf cw = "1" Then
                If ld = 0 Then
                    hlocate(105 - (jas > 0), 15) : hprint("styczeń", graph)
                    hlocate(105 - (jas > 0), 35.5) : hprint("luty", graph)
                    hlocate(105 - (jas > 0), 51) : hprint("marzec", graph)
                    hlocate(105 - (jas > 0), 69.5) : hprint("kwiecień", graph)
                    hlocate(105 - (jas > 0), 89.5) : hprint("maj", graph)
                    hlocate(105 - (jas > 0), 106.5) : hprint("czerwiec", graph)
                    hlocate(105 - (jas > 0), 124) : hprint("miesiąc", graph)
                    ' Half-year at a quarter day per sample: 181 days give 724 samples, and a leap
                    ' year (h3 = -1) gives 728. July to December always has 184 days, so that half
                    ' gets 736.
                    kroki = 724 - 4 * (h3 = -1)
                Else
                    hlocate(105 - (jas > 0), 16) : hprint("lipiec", graph)
                    hlocate(105 - (jas > 0), 33.5) : hprint("sierpień", graph)
                    hlocate(105 - (jas > 0), 52) : hprint("wrzesień", graph)
                    hlocate(105 - (jas > 0), 69.5) : hprint("październik", graph)
                    hlocate(105 - (jas > 0), 90) : hprint("listopad", graph)
                    hlocate(105 - (jas > 0), 108) : hprint("grudzień", graph)
                    hlocate(105 - (jas > 0), 124) : hprint("miesiąc", graph)
                    kroki = 736
                End If
            ElseIf cw = "2" Then
                hName("Arial") : hlocate(105, 10.5) : hprint("styczeń", graph)
                hlocate(105, 21) : hprint("luty", graph)
                hlocate(105, 28.5) : hprint("marzec", graph)
                hlocate(105, 37.3) : hprint("kwiecień", graph)
                hlocate(105, 48.3) : hprint("maj", graph)
                hlocate(105, 56.1) : hprint("czerwiec", graph)
                hlocate(105, 66.6) : hprint("lipiec", graph)
                hlocate(105, 74.9) : hprint("sierpień", graph)
                hlocate(105, 83.8) : hprint("wrzesień", graph)
                hlocate(105, 92.5) : hprint("październik", graph)
                hlocate(105, 103) : hprint("listopad", graph)
                hlocate(105, 112) : hprint("grudzień", graph)
                hlocate(105, 124) : hprint("miesiąc", graph)
                ' Whole year at half a day per sample: 730 samples, or 732 when h3 = -1.
                kroki = 2 * (365 - (h3 = -1))
            ElseIf cw = "3" Then
                ' Twelve years at 48 samples per year give 576 samples, with year labels ytd to
                ' ytd + 12.
                For i = 0 To 12 : hlocate(103 - 2 * (jas > 0), 11 * stm * (8 + 6.55 * i) / 7 - 4.5)
                    hprint(Right(Str(ytd + i), 4), graph) : Next
                hlocate(103 - 2 * (jas > 0), 126)
                hprint("lata", graph)
                kroki = 576
            ElseIf cw = "4" Then
                ' 25 spans at 24 samples each give 600 samples. With cykl 1 each label steps by 4
                ' years, because krok is four times longer in that case.
                For i = 0 To 25 : hlocate(103 - 2 * (jas > 0 And cykl = 2), 10 * stm * (8 + 3.6 * i) / 7 - 2.5)
                    hprint(Right(Str(ytd + (1 - 3 * (cykl = 1)) * i), 2), graph) : Next
                hlocate(103 - 2 * (jas > 0 And cykl = 2), 127)
                hprint("lata", graph)
                kroki = 600
            End If
            ha1 = 60
            ' 1.2 units per sample, or 1.5 for cw "3" and "4". For example, 576 · 1.5 = 864
            ' carries the axis from 60 to 924.
            ha2 = 1.2 - 0.3 * (cw = "3" Or cw = "4")
            ow = 60
            ' Dotted verticals at one year (36 units = 24 samples, or 48 samples per 72 units for
            ' cykl 3) or one hour (36 / 1.2 = 30 samples of 2 minutes). op keeps the right end for
            ' the horizontal grid.
            If cw = "4" Then
                For kreska = 96 To 960 Step 36 : hlindot(kreska * stm, 60 * stn, kreska * stm, 420 * stn, graph) : Next : op = 960
            ElseIf cykl = 3 Then
                For kreska = 132 To 924 Step 72 : hlindot(kreska * stm, 60 * stn, kreska * stm, 420 * stn, graph) : Next : op = 924
            ElseIf cykl = 6 Then
                For kreska = 96 To 924 Step 36 : hlindot(kreska * stm, 60 * stn, kreska * stm, 420 * stn, graph) : Next : op = 924
            ElseIf cw = "1" Then
                hName("Arial") : hSize(6.5)
                For i = 1 To 12
                    For j = 0 To 2
                        ' Ticks every 24 units (20 samples = 5 days). The first tick of each odd
                        ' i, which starts a month, is 3 units longer.
                        hline((ow + 24 * j) * stm, 420 * stn, (ow + 24 * j) * stm, (423 - 3 * (j = 0 And i <> 2 * Int(i / 2))) * stn, graph)
                        If j = 0 Then
                            ' Odd i covers days 1 to 15 and is labelled 1, 6, 11. Even i starts at
                            ' day 16 and is labelled 16, 21, 26. With jas > 0 only the first
                            ' number of each group is printed.
                            hlocate(103 - (jas > 0), ow * stm / 7 + 0.4 - 0.35 * (i <> 2 * Int(i / 2)))
                            If i <> 2 * Int(i / 2) Then
                                If jas > 0 Then
                                    hprint("1", graph)
                                Else
                                    hprint("1", graph) : hlocate(wiersz, kolumna + 2) : hprint("6", graph) : hlocate(wiersz, kolumna + 1.7) : hprint("11", graph)
                                End If
                            Else
                                If jas > 0 Then
                                    hprint("16", graph)
                                Else
                                    hprint("16", graph) : hlocate(wiersz, kolumna + 1.5) : hprint("21", graph) : hlocate(wiersz, kolumna + 1 * skalaX) : hprint("26", graph)
                                End If
                            End If
                        End If
                    Next
                    If ld = 0 Then
                        ' Each i is half a month: 60 samples (15 days) at 1.2 units each. The
                        ' comparisons add 4 samples for the 16-day halves ending January, March
                        ' and May, and for i = 4 add 4·h3: -8 (13 days) normally, -4 (14 days) in
                        ' a leap year, giving February 28 or 29 days. The July–December branch
                        ' adds 4 for July, August, October and December.
                        ow = ow + 1.2 * (60 - 4 * (i = 2 Or i = 6 Or i = 10) - 4 * h3 * (i = 4))
                    Else
                        ow = ow + 1.2 * (60 - 4 * (i = 2 Or i = 4 Or i = 8 Or i = 12))
                    End If
                    ' A dotted vertical marks each half-month or month boundary; after the loop ow
                    ' is the right end of the grid and goes into op.
                    hlindot(ow * stm, 60 * stn, ow * stm, 420 * stn, graph)
                Next
                hline(ow * stm, 420 * stn, ow * stm, 424 * stn, graph)
                hlocate(103 - (jas > 0), ow * stm / 7 + 0.75) : hprint("1", graph) : op = ow
            ElseIf cykl = 4 Or cw = "2" Then
                hName("Arial") : hSize(6.5)
                For i = 1 To 12
                    For j = 0 To 2
                        hline((ow + 24 * j) * stm, 420 * stn, (ow + 24 * j) * stm, (422 - 2 * (j = 0)) * stn, graph)
                        If j = 0 Then
                            hlocate(103 - (jas > 0), ow * stm / 7 + 0.75)
                            If jas > 0 Then
                                hprint("1", graph)
                            ElseIf lupka Then
                                hprint("1", graph) : hlocate(103 - (jas > 0), (ow + 24) * stm / 7 + 0.75) : hprint("11", graph) : hlocate(103 - (jas > 0), (ow + 48) * stm / 7 + 0.75) : hprint("21", graph)
                            Else
                                hprint("1    11    21", graph)
                            End If
                        End If
                    Next
                    ' One month per i at half a day per sample. Thirty days give 60 samples,
                    ' 31-day months get 2 more, and February gets 2·h3 more: -4 (28 days), or -2
                    ' (29 days) in a leap year.
                    ow = ow + 1.2 * (60 - 2 * (i = 1 Or i = 3 Or i = 5 Or i = 7 Or i = 8 Or i = 10 Or i = 12) - 2 * h3 * (i = 2))
                    hlindot(ow * stm, 60 * stn, ow * stm, 420 * stn, graph)
                Next
                hline(ow * stm, 420 * stn, ow * stm, 424 * stn, graph) : hlocate(103 - (jas > 0), ow * stm / 7 + 0.75) : hprint("1", graph) : op = ow
            End If
            ' Horizontal grid lines start left of the axis when reference lines are drawn: at 12,
            ' or at 30 in harmonic mode, instead of 60.
            ow = 60 + 48 * (jas > 0 And Not Left(horoskop, 11) = "okresharmon") + 30 * (jas > 0 And Left(horoskop, 11) = "okresharmon")
            ' Step built from the same flags, for example 30 + 60 = 90 (one line per 0.5° of orb)
            ' for jas 0, easp 0, lw not "f" and cw "1" or "2".
            For dm = 60 To 420 Step 30 - 30 * (easp = 1 And jas = 0) - 60 * (jas = 0 And easp = 0 And lw <> "f" And (cw = "1" Or cw = "2") Or lw = "o") + 18 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                hlindot(ow * stm, dm * stn, op * stm, dm * stn, graph)
            Next
        End If
        hName("Astrolog1") : hSize(9)
        ' k1 counts the labels printed in harmonic mode at the end, so it starts from 0 for each
        ' chart.
        If Left(horoskop, 11) = "okresharmon" And easp = 0 Then
            k1 = 0
        ElseIf Left(horoskop, 11) = "okresharmon" And easp = 1 And jas = 4 Then
            h1 = 0
        End If
        ' Horizontal lines for fixed reference positions across the whole sampled width, each with
        ' a label on the left.
        If (lw = "t" Or lw = "j") And jas > 0 Then
            If jas <> 2 Then
                ' In midpoint mode the comparison adds 3, clearing all 20 slot rows of x.
                For i = 1 To 17 - 3 * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")
                    For l = 1 To 102 : x(i, l) = 0 : Next
                Next
                j = 0
                ' In midpoint mode the count becomes 17 + 136 = 153 midpoint entries in place of
                ' 17 bodies.
                For i = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")
                    If Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" Then
                        ' A value of 1000 or more means no position, and then u = 0 draws nothing.
                        If mdpa(i) < 1000 Then
                            barwa0(mdpb(i, 1))
                            u = 420 - mdpa(i) * har
                        Else
                            u = 0
                        End If
                    Else
                        If sA(i) < 1000 Then
                            barwa0(i)
                            ' Height is 420 minus the longitude, multiplied by har in harmonic
                            ' mode, so 0° sits at the bottom of the axis.
                            If Left(horoskop, 11) = "okresharmon" Then u = 420 - sA(i) * har Else u = 420 - sA(i)
                        Else
                            u = 0
                        End If
                    End If
                    If u > 0 Then
                        ' An entry whose two bodies are the same gets no line of its own, but its
                        ' opposite point below is still drawn.
                        If Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" And mdpb(i, 1) = mdpb(i, 2) Then
                        Else
                            j = j + 1
                            hline(stm * ha1, u * stn, stm * (ha1 + ha2 * kroki), u * stn, graph)
                            ' 5.5 chart units make one text row, rounded to nearest.
                            nnn(j) = Int(stn * u / 5.5 + 0.5)
                            l = 1
                            ' Finds the first slot l where both this row and the next are free,
                            ' then claims them. For example, two lines within a row of each other
                            ' get slots 1 and 2, so their labels stand side by side.
                            While x(l, nnn(j)) > 0 Or x(l, nnn(j) + 1) > 0 : l = l + 1 : End While
                            x(l, nnn(j)) = 1 : x(l, nnn(j) + 1) = 1
                            ' The first slots (3, or 2 in midpoint mode) step leftwards from
                            ' column 6.5; later slots run rightwards from column 9.
                            If l <= 3 + (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty") Then
                                hlocate(nnn(j), 6.5 - 1.5 * (l - 1) + (2 + 3 * (l - 1)) * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty"))
                            Else
                                hlocate(nnn(j), 9 + (2 - 2 * (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")) * (l - 4 - (Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty")))
                            End If
                            If Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" Then
                                barwa0(mdpb(i, 1)) : hprint(Mid(pla, mdpb(i, 1), 1), graph) : kredka(16) : hName("Arial") : hlocate(wiersz, kolumna - 0.7) : hprint("/", graph) : hName("Astrolog1") : hlocate(wiersz, kolumna - 0.5) : barwa0(mdpb(i, 1)) : hprint(Mid(pla, mdpb(i, 2), 1), graph)
                            Else
                                hprint(Mid(pla, i, 1), graph)
                            End If
                        End If
                        If Left(horoskop, 11) = "okresharmon" And odkryj = "midpunkty" Then
                            j = j + 1
                            ' The opposite point, 180 units on, wraps when it passes 420. For
                            ' example, u = 300 becomes 480 and then 480 - 360 = 120.
                            u = u + 180 : If u > 420 Then u = u - 360 * Int(u / 360)
                            barwa0(mdpb(i, 2))
                            hline(stm * ha1, u * stn, stm * (ha1 + ha2 * kroki), u * stn, graph)
                            nnn(j) = Int(stn * u / 5.5 + 0.5)
                            l = 1
                            While x(l, nnn(j)) > 0 Or x(l, nnn(j) + 1) > 0 : l = l + 1 : End While
                            x(l, nnn(j)) = 1 : x(l, nnn(j) + 1) = 1
                            If l <= 2 Then hlocate(nnn(j), 4.5 + 4 * (l = 2)) Else hlocate(nnn(j), 9 + 4 * (l - 3))
                            ' The opposite point prints its two glyphs in reverse order, each in
                            ' its own body's colour.
                            barwa0(mdpb(i, 2)) : hprint(Mid(pla, mdpb(i, 2), 1), graph) : kredka(16) : hName("Arial") : hlocate(wiersz, kolumna - 0.7) : hprint("/", graph) : hName("Astrolog1") : hlocate(wiersz, kolumna - 0.5) : barwa0(mdpb(i, 2)) : hprint(Mid(pla, mdpb(i, 1), 1), graph)
                        End If
                    End If
                Next
                ' In midpoint mode, bodies flagged in planetaMid also get their own lines, placed
                ' with the same slot search.
                If Mid(horoskop, 1, 11) = "okresharmon" And odkryj = "midpunkty" Then
                    For i = 1 To 17
                        If planetaMid(i - 1) And sA(i) < 1000 Then
                            barwa0(i) : u = 420 - sA(i) * har
                            j = j + 1
                            hline(stm * ha1, u * stn, stm * (ha1 + ha2 * kroki), u * stn, graph)
                            nnn(j) = Int(stn * u / 5.5 + 0.5)
                            l = 1
                            While x(l, nnn(j)) > 0 Or x(l, nnn(j) + 1) > 0 : l = l + 1 : End While
                            x(l, nnn(j)) = 1 : x(l, nnn(j) + 1) = 1
                            If l <= 2 Then hlocate(nnn(j), 4.5 + 4 * (l = 2)) Else hlocate(nnn(j), 9 + 4 * (l - 3))
                            If l <= 2 Then hlocate(wiersz, kolumna + 2)
                            hprint(Mid(pla, i, 1), graph)
                        End If
                    Next
                End If
            End If
            ' jas 2 draws all twelve house lines. jas 3 skips 1 and 10, because And binds tighter
            ' than Or.
            If jas > 1 Then
                hName("Arial")
                For i = 1 To 12
                    If jas = 2 Or jas = 3 And i <> 1 And i <> 10 Then
                        u = 420 - xA(i)
                        kredka(16 + 4 * (i = 1) + 3 * (i = 10))
                        hline(stm * ha1, u * stn, stm * (ha1 + ha2 * kroki), u * stn, graph)
                        If jas = 3 Then
                            nnn(i) = Int(stn * u / 5.5 + 0.5)
                            l = 1
                            While x(l, nnn(i)) > 0 Or x(l, nnn(i) + 1) > 0 : l = l + 1 : End While
                            x(l, nnn(i)) = 1 : x(l, nnn(i) + 1) = 1
                            If l <= 3 Then hlocate(nnn(i), 6.5 - 1.5 * (l - 1) + (i > 10)) Else hlocate(nnn(i), 6.5 + 1.5 * (l - 3))
                        Else
                            hlocate(stn * u / 5.5, 6 - 0.5 * (i < 10))
                        End If
                        ' Labels are the two-character field i of nd, except for jas 3 lines up to
                        ' 10, which print only its second character.
                        If jas = 2 Or i > 10 Then hprint(Mid(nd, 2 * i + 1, 2), graph) Else hprint(Mid(nd, 2 * i + 2, 1), graph)
                    End If
                Next
            End If
        End If
        ' As a single-line If, both czasgw and pozycjeGraf run only when ld = 0.
        hName("Astrolog1") : If ld = 0 Then czasgw() : pozycjeGraf()
        licznik = 0
        ' Days per sample, as kroki and the labels above span them: a 48th or a 24th of a day
        ' over 15 days or a month, 2 minutes over a day, a quarter or half a day over a half-year
        ' or a year, a 48th or a 24th of a year over 12 or 25 years (100 when cykl = 1). Whole
        ' days go to d and the rest, in minutes, to f: 0.25 leaves d and adds 360 to f.
        If aspefem And cykl <> 4 And cykl <> 6 And Left(horoskop, 11) <> "okresharmon" Or cykl = 5 Then
            krok = 1 / (48 + 24 * (cw = "2"))
        ElseIf cykl = 6 Then
            krok = 1 / 720
        Else
            ' Choose picks by Val(cw) from 1 to 4; any other value returns Nothing, which becomes
            ' 0 here, so d and f would not move.
            krok = Choose(Val(cw), 0.25, 0.5, 365.25 / 48, 365.25 / 24 * (1 - 3 * (cykl = 1)))
        End If
        ' Resets the crossing records for every body or harmonic entry; they must be zero before
        ' sampling, because zero means "not recorded".
        For i = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
            a(i) = 0
            For l = 1 To 7
                f1(i, l) = 0 : r3(i, l) = 0 : r4(i, l) = 0 : b1(i, l) = 0 : b2(i, l) = 0
                r2(i, l) = 0 : r1(i, l) = 0 : r5(i, l) = 0 : r6(i, l) = 0 : v(i, l) = 0
            Next
        Next
        If lw = "t" And cykl = 6 And czas > 0 And Left(horoskop, 11) <> "okresharmon" Then
            ' Day transits start from the reference positions sA in s.
            For i = 1 To 17 : s(i) = sA(i) : Next
        End If
        frmAstrolog.menuForm.Visible = True : frmAstrolog.mnuCzas.Visible = True
        ' kroki + 1 samples: g2 = 0 is the start moment, and the date advances only between
        ' samples.
        For g2 = 0 To kroki
            datybiezInfo() : frmAstrolog.mnuCzas.Text = databiez
            frmAstrolog.menuForm.Refresh()
            If gFlag = 5 Then
                ' A gFlag of 5, checked once per sample, leaves without labels or footer and
                ' returns to the data form.
                gFlag = 1 : frmAstrolog.Hide() : frm1.Hide() : menuHide() : frmDane.Show()
                wpiszPodtytuł() : frmAstrolog.Show() : Exit Sub
            End If
            licznik = licznik + 1
            For i = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                ' Picks which bodies to draw. lw "t" takes all of them. Rows 13 and 14 drop out
                ' for lw "f" or when bezdom is "t". With pw = 1 only pew is drawn; otherwise pewu
                ' decides. A position of 1000 means the body has none at this moment.
                If Not ((Left(horoskop, 11) = "okresharmon" And easp = 0)) Then
                    If lw = "t" Then
                    ElseIf (i = 13 Or i = 14) And (lw = "f" Or lw <> "f" And bezdom = "t") Then
                        Continue For
                    ElseIf lw = "f" And aw = "2" Or lw = "j" And Not Left(horoskop, 14) = "okresharmondyr" Or lw = "o" Then
                    ElseIf pw = 1 Then
                        If i <> pew Then Continue For
                        If s(i) = 1000 Then
                            If g2 > 0 Then
                                ow = Int(stn * (420 - t(i, g2 - 1)) / 5.5 + 0.5)
                                ' Puts the body glyph at the last drawn point. The column uses the
                                ' u left over from the most recent crossing calculation.
                                ok = Int(stm * (ha1 + ha2 * (g2 - 1 + u)) / 7 + 0.5) : hlocate(ow, ok) : barwa0(i) : hprint(Mid(pla, i, 1), graph)
                            End If
                            ' gFlag goes to 0, the message is shown, and GoTo L9 skips all labels.
                            gFlag = 0 : MsgBox(Trim(Mid(planetyy, 7 * i - 6, 7)) & " poza zakresem dat obliczeń", MsgBoxStyle.Exclamation, "Obliczanie pozycji planet") : GoTo L9
                        End If
                    ElseIf Not pewu(i) Then
                        Continue For
                    ElseIf pewu(i) And s(i) = 1000 Then
                        ' Warns only once per body (dnn), and only when the year is out of range;
                        ' otherwise the body is skipped silently.
                        If dnn(i) <> 0 Or Not (y < -1 Or y >= 2500) Then Continue For
                        If g2 > 0 Then
                            ow = Int(stn * (420 - t(i, g2 - 1)) / 5.5 + 0.5)
                            ok = Int(stm * (ha1 + ha2 * (g2 - 1 + u)) / 7 + 0.5) : hlocate(ow, ok) : barwa0(i) : hprint(Mid(pla, i, 1), graph)
                        End If
                        dnn(i) = 1 : MsgBox(Trim(Mid(planetyy, 7 * i - 6, 7)) & " poza zakresem dat obliczeń", MsgBoxStyle.Exclamation, "Obliczanie pozycji planet") : Continue For
                    End If
                    barwa0(i)
                ElseIf mdpa(i) = 1000 Then
                    Continue For
                End If
                If lw = "f" Or easp = 1 Then
                    ' Value plots: t is drawn directly by efemgraf, and the angle-slot pass below
                    ' is skipped.
                    If aw = "1" Or aw = "14" Or easp = 1 Then
                        l = 6
                        If horoskop = "cykle" Then
                            ' t = 180 + 6·ygrek, so a value of 10 plots at 240. Values beyond ±30
                            ' are not drawn.
                            If Math.Abs(ygrek(i)) > 30 Then Continue For Else t(i, g2) = 180 + 6 * ygrek(i)
                        ElseIf Left(horoskop, 11) = "okresharmon" Then
                            t(i, g2) = s(i) * har
                        ElseIf easp = 0 Or jas > 0 Then
                            t(i, g2) = s(i)
                        Else
                            ' Distance from spl, reduced to 0–360, folded to 0–180 and doubled to
                            ' fill the axis. For example, s = 100 and spl = 300 give -200, which
                            ' becomes 160 and then 320.
                            t(i, g2) = s(i) - spl : tt(i, g2) = t(i, g2)
                            t(i, g2) = t(i, g2) - 360 * Int(t(i, g2) / 360)
                            If g2 > 0 Then
                                st = tt(i, g2 - 1) : zk = tt(i, g2)
                                ' When consecutive unfolded differences change sign without a jump
                                ' of 60, jump by more than 300 with the same sign, or change sign
                                ' while both stay under 180 in size, easp becomes 2. After that,
                                ' the tests for easp = 1 here and in the label pass no longer
                                ' hold.
                                If Math.Abs(st - zk) < 60 And (Math.Sign(st) <> Math.Sign(zk) Or Math.Sign(180 - st * Math.Sign(st)) <> Math.Sign(180 - zk * Math.Sign(zk))) Then easp = 2
                                If Math.Abs(st - zk) > 300 And Math.Sign(st) = Math.Sign(zk) Then easp = 2
                                If Math.Abs(st) < 180 And Math.Abs(zk) < 180 And Math.Sign(st) <> Math.Sign(zk) Then easp = 2
                            End If
                            If t(i, g2) > 180 Then t(i, g2) = 360 - t(i, g2)
                            t(i, g2) = 2 * t(i, g2)
                        End If
                        efemgraf(i, g2, graph)
                        Continue For
                    ElseIf i = pew Or i = 2 Or s(i) = 1000 Or i = 13 Or i = 14 Then
                        Continue For
                    Else
                        ' Raw difference from body pew; the folding into 0–180 happens below.
                        t(i, g2) = s(pew) - s(i)
                    End If
                ElseIf Left(horoskop, 11) = "okresharmon" Then
                    t(i, g2) = s(pew) - mdpa(i)
                    ' Reduced modulo 360/har, then multiplied by har. For example, har = 4 and a
                    ' difference of 100 give 100 - 90 = 10, and then 40.
                    t(i, g2) = t(i, g2) - 360 / har * Int(t(i, g2) * har / 360)
                    t(i, g2) = t(i, g2) * har
                Else
                    If horoskop = "tranzOkresDyr" Then
                        t(i, g2) = s(pew) - s1(i)
                    Else
                        t(i, g2) = s(pew) - sA(i)
                    End If
                End If
                ' Separation folded into 0–180. For example, -100 becomes 260 and then 100.
                tt(i, g2) = t(i, g2) - 360 * Int(t(i, g2) / 360)
                If tt(i, g2) > 180 Then tt(i, g2) = 360 - tt(i, g2)
                ' Slot l tests the angle 30·l, and its records sit at index l + 1. With ew "n",
                ' 30° and 150° are skipped.
                For l = 0 To 6
                    erys = 0
                    If ew = "n" And (l = 1 Or l = 5) Then Continue For
                    If Left(horoskop, 11) = "okresharmon" And easp = 0 Then
                        ' Harmonic entries test only 0 and 180, in the colour of the first or the
                        ' second body.
                        If l > 0 And l < 6 Then Continue For
                        If l = 0 Then barwa0(mdpb(i, 1)) Else barwa0(mdpb(i, 2))
                    End If
                    If Left(horoskop, 11) <> "okresharmon" Then e2 = 2 Else e2 = orb * har
                    ' Inside the orb e2: 2°, or orb·har in harmonic mode.
                    If Math.Abs(tt(i, g2) - 30 * l) <= e2 Then
                        If g2 > 0 Then
                            ' Checks whether the exact angle was passed since the previous sample,
                            ' using the unfolded t values.
                            st = t(i, g2 - 1) : zk = t(i, g2)
                            If l = 0 Then
                                ' For 0°, values are mapped to -180–180 so that passing 0 shows as
                                ' a sign change.
                                If st > 180 Then st = st - 360
                                If zk > 180 Then zk = zk - 360
                            Else
                                st = st - 360 * Int(st / 360) : zk = zk - 360 * Int(zk / 360)
                                If l = 6 Then
                                    ' For 180°, a jump of more than 60 within one step is a wrap,
                                    ' not a crossing.
                                    If Math.Abs(st - zk) > 60 Then erys = 0 : GoTo L5
                                Else
                                    If st > 180 Then st = 360 - st
                                    If zk > 180 Then zk = 360 - zk
                                End If
                            End If
                            If Math.Sign(st - 30 * l) = Math.Sign(zk - 30 * l) Then
                                erys = 0
                            ElseIf l = 0 And Math.Sign(st) <> Math.Sign(zk) And Math.Abs(st - zk) > 60 Then
                                erys = 0
                            Else
                                ' Fraction of the step at which the exact angle falls. For
                                ' example, at 90° with st = 88.5 and zk = 91 it is 1.5 / 2.5 =
                                ' 0.6.
                                u = Math.Abs(st - 30 * l) / (Math.Abs(st - 30 * l) + Math.Abs(zk - 30 * l))
                                erys = 1
                            End If
                        End If

' f1 = 0 means the curve was outside the orb at the previous sample, so this is an entry.
L5:                         If f1(i, l + 1) = 0 Then
                            If g2 = 0 Then
                                hpset(stm * 60, (420 - 360 / e2 * Math.Abs(tt(i, g2) - 30 * l)) * stn, graph)
                            Else
                                If erys = 0 Then
                                    ' Fraction at which the separation reached the orb edge. For
                                    ' example, deviations 2.5 and then 1.5 with e2 = 2 give 0.5 /
                                    ' 1.0 = 0.5.
                                    u = (Math.Abs(tt(i, g2 - 1) - 30 * l) - e2) / (Math.Abs(tt(i, g2 - 1) - 30 * l) - Math.Abs(tt(i, g2) - 30 * l)) : u2 = u
                                Else
                                    v2 = (Math.Abs(tt(i, g2 - 1) - 30 * l) - e2) / Math.Abs(tt(i, g2 - 1) - 30 * l) : u2 = v2
                                    ' Entered and passed exact within one step: a dashed line runs
                                    ' from the entry at the top to the exact point at the bottom.
                                    hDraw(4) : hline(stm * (ha1 + ha2 * (g2 - 1 + v2)), 60 * stn, stm * (ha1 + ha2 * (g2 - 1 + u)), 420 * stn, graph) : hDraw(1)
                                End If
                                ' Starts at y = 60 (the orb edge) when there was no crossing, or
                                ' 420 (exact) when there was one, and ends at the current point.
                                hline(stm * (ha1 + ha2 * (g2 - 1 + u)), (420 + 360 * (erys = 0)) * stn, stm * (ha1 + ha2 * g2), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2) - 30 * l)), graph)
                                ' The first entry goes to r2 and any later one to r5.
                                If r2(i, l + 1) = 0 And r1(i, l + 1) = 0 Then
                                    r2(i, l + 1) = ha1 + ha2 * (g2 - 1 + u2)
                                Else
                                    r5(i, l + 1) = ha1 + ha2 * (g2 - 1 + u2)
                                End If
                            End If
                        Else
                            ' Still inside the orb: a thick segment from the previous point,
                            ' dropping to 420 at the exact moment when a crossing fell in this
                            ' step.
                            hgruba(2)
                            If erys = 1 Then
                                hline(stm * (ha1 + ha2 * (g2 - 1)), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2 - 1) - 30 * l)), stm * (ha1 + ha2 * (g2 - 1 + u)), 420 * stn, graph)
                                hline(stm * (ha1 + ha2 * (g2 - 1 + u)), 420 * stn, stm * (ha1 + ha2 * g2), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2) - 30 * l)), graph)
                            Else
                                hline(stm * (ha1 + ha2 * (g2 - 1)), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2 - 1) - 30 * l)), stm * (ha1 + ha2 * g2), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2) - 30 * l)), graph)
                            End If
                            hgruba(1)
                        End If
                        f1(i, l + 1) = 1
                        ' At the last sample, the row of a curve still inside the orb is stored
                        ' for its label at the right edge.
                        If g2 = kroki Then v(i, l + 1) = Int(stn * (420 - 360 / e2 * Math.Abs(tt(i, g2) - 30 * l)) / 5.5 + 0.5)
                    Else
                        If f1(i, l + 1) = 1 Then
                            If erys = 0 Then
                                ' Fraction at which the separation left the orb. For example,
                                ' deviations 1.5 and then 2.5 with e2 = 2 give 0.5.
                                u = (e2 - Math.Abs(tt(i, g2 - 1) - 30 * l)) / (Math.Abs(tt(i, g2) - 30 * l) - Math.Abs(tt(i, g2 - 1) - 30 * l)) : u2 = u
                                hline(stm * (ha1 + ha2 * (g2 - 1)), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2 - 1) - 30 * l)), stm * (ha1 + ha2 * (g2 - 1 + u)), 60 * stn, graph)
                            Else
                                ' Passed exact and left the orb in the same step: down to 420 and
                                ' back up to the orb edge.
                                v2 = e2 / Math.Abs(tt(i, g2) - 30 * l) : u2 = u + v2
                                hline(stm * (ha1 + ha2 * (g2 - 1)), stn * (420 - 360 / e2 * Math.Abs(tt(i, g2 - 1) - 30 * l)), stm * (ha1 + ha2 * (g2 - 1 + u)), 420 * stn, graph)
                                hline(stm * (ha1 + ha2 * (g2 - 1 + u)), 420 * stn, stm * (ha1 + ha2 * (g2 - 1 + u + v2)), 60 * stn, graph)
                                If r1(i, l + 1) = 0 Then
                                    r1(i, l + 1) = ha1 + ha2 * (g2 - 1 + u + v2)
                                Else
                                    r6(i, l + 1) = ha1 + ha2 * (g2 - 1 + u + v2)
                                End If
                            End If
                            ' The first exit recorded goes to r1, later ones to r6.
                            If r1(i, l + 1) = 0 Then
                                r1(i, l + 1) = ha1 + ha2 * (g2 - 1 + u2)
                            Else
                                r6(i, l + 1) = ha1 + ha2 * (g2 - 1 + u2)
                            End If
                            f1(i, l + 1) = 0
                        End If
                    End If
                Next
            Next
            If g2 < kroki Then
                ' Whole days of krok go to d and the rest, in minutes, to f. The date routines
                ' then run in this order, with pozycjeGraf last, before the next sample reads s.
                ' The last sample does not advance the date.
                d = d + Int(krok) : f = f + 1440 * (krok - Int(krok))
                badf() : badg() : badd() : datajul() : gdwa() : uni()
                pozycjeGraf()
            End If
        Next
        ' Value plots label each body at the right end of its curve.
        If (lw = "f" And (aw = "14" Or aw = "1")) Or easp = 1 Then
            For i = 1 To 17
                For l = 1 To 102 : x(i, l) = 0 : Next
            Next
            If cykl <> 5 Then
                ' Label column, shifted by the mode: for example 123 for cw "4" and 118.5 for cw
                ' "3" or a day chart.
                ok = 120 - 3 * (cw = "4") + 1.5 * (cw = "3" Or cykl = 6) - (cw = "1" And ld = 1) - 0.5 * (cw = "2" And cykl = 4)
            ElseIf cw = "1" Then
                If ld = 0 Then ok = 123.5 Else ok = stm * (60 + 60 * (wdp - 15)) / 7 + 1.5
            Else
                ok = stm * (60 + 30 * wdp) / 7 + 1.75
            End If
            ' Number of label slots to the right of ok. For example, ok = 120 gives Int(7.5) = 7.
            erys = Int((134 - ok) / 2 + 0.5)
            For i = 1 To 17
                If (i = 13 Or i = 14) And (lw = "f" Or lw <> "f" And bezdom = "t") Then
                Else
                    If lw = "j" And Not Left(horoskop, 14) = "okresharmondyr" Or lw = "o" Then
                    ElseIf pw = 1 And i <> pew Then
                        Continue For
                    ElseIf Not pewu(i) Then
                        Continue For
                    End If
                    ' After the sampling loop g2 is kroki + 1, so g2 - 1 is the last sample.
                    l = 1 : nnn(i) = Int(stn * (420 - t(i, g2 - 1)) / 5.5 + 0.5)
                    ' Rows outside 0–101 would leave the bounds of x, so they get no label.
                    If nnn(i) < 0 Or nnn(i) > 101 Then Continue For
                    While x(l, nnn(i)) > 0 Or x(l, nnn(i) + 1) > 0 : l = l + 1 : End While
                    x(l, nnn(i)) = 1 : x(l, nnn(i) + 1) = 1
                    ow = nnn(i)
                    ' The first erys slots step right from ok, 1.8 columns apart; further slots
                    ' step left of it.
                    If l <= erys Then ol = ok + 1.8 * (l - 1) - 0.5 Else ol = ok - 1.8 * (l - erys)
                    barwa0(i)
                    hlocate(ow, ol + 0.5)
                    ' From year 2500 on, bodies 6, 11, 12 and 16 get no glyph.
                    If Not (y >= 2500 And (i = 6 Or i = 11 Or i = 12 Or i = 16)) Then hprint(Mid(pla, i, 1), graph)
                End If
            Next
        Else
            For i = 1 To 17 - 136 * (Left(horoskop, 11) = "okresharmon" And easp = 0)
                If (i = 13 Or i = 14) And (lw = "f" Or lw <> "f" And bezdom = "t") Then
                Else
                    For l = 1 To 7
                        ' Harmonic entries use only slots 1 and 7 (0° and 180°), and entries
                        ' without a position are skipped.
                        If (Left(horoskop, 11) = "okresharmon" And easp = 0) AndAlso (l > 1 And l < 7 Or mdpa(i) = 1000) Then
                        Else
                            erys = 0 : c = 0 : fl = 0
                            ' No entry or exit was recorded, so only a curve still inside the orb
                            ' at the end is labelled, at the right edge.
                            If r2(i, l) = 0 And r1(i, l) = 0 Then
                                If v(i, l) <> 0 Then
                                    ow = v(i, l)
                                    ' Searches downwards for two free rows. If the row moved, it
                                    ' also searches upwards and keeps the nearer result; when the
                                    ' upward search reaches 0, the downward result is used. For
                                    ' example, if rows 49–51 are taken and 52 is free, the label
                                    ' moves to 52 unless a pair above 49 is nearer.
                                    While gf(2, CShort(v(i, l))) = 1 Or gf(2, CShort(v(i, l) + 1)) = 1
                                        v(i, l) = v(i, l) + 1
                                    End While
                                    d1 = v(i, l)
                                    If ow <> d1 Then
                                        v(i, l) = ow
                                        While (gf(2, CShort(v(i, l))) = 1 Or gf(2, CShort(v(i, l) - 1)) = 1) And v(i, l) > 0
                                            v(i, l) = v(i, l) - 1
                                        End While
                                        f2 = v(i, l) - 1
                                        If f2 = 0 Or Math.Abs(ow - d1) < Math.Abs(ow - f2) Then v(i, l) = d1 Else v(i, l) = f2
                                    End If
                                    ' Right-edge column for this mode, matching the end of the
                                    ' sampled axis.
                                    If cw = "1" Then
                                        If cykl = 4 And Left(horoskop, 14) = "okresharmondyr" And easp = 0 Then
                                            If ld = 0 Then ok = 121.5 + h3 Else ok = stm * 924 / 7 + 4
                                        ElseIf ld = 0 Then
                                            ok = 123.5
                                        Else
                                            ok = stm * (60 + 60 * (wdp - 15)) / 7 + 1.5
                                        End If
                                    ElseIf cykl = 6 And horoskop = "okresharmontra" And easp = 0 Then
                                        ok = stm * 924 / 7 + 1.5
                                    ElseIf cykl = 4 And Left(horoskop, 14) = "okresharmondyr" And easp = 0 Then
                                        ok = stm * 924 / 7 + 3
                                    Else
                                        ok = stm * (60 + 30 * wdp) / 7 + 1.75
                                    End If
                                    ow = v(i, l)
                                    hlocate(ow, ok)
                                    If Left(horoskop, 11) <> "okresharmon" Then
                                        ' The symbol of slot l from kk, then the body glyph;
                                        ' harmonic entries print their two body glyphs instead.
                                        barwa1(l) : hprint(Mid(kk, l, 1), graph) : barwa0(i) : hprint(Mid(pla, i, 1), graph)
                                    Else
                                        If l = 1 Then
                                            barwa0(mdpb(i, 1)) : hprint(Mid(mdp, 2 * i - 1, 1), graph)
                                            If Mid(mdp, 2 * i - 1, 1) <> Mid(mdp, 2 * i, 1) Then hprint(Mid(mdp, 2 * i, 1), graph)
                                        Else
                                            barwa0(mdpb(i, 2)) : hprint(Mid(mdp, 2 * i, 1), graph) : hprint(Mid(mdp, 2 * i - 1, 1), graph)
                                        End If
                                        k1 = k1 + 1
                                    End If
                                    ' Claims the label's two rows in gf(2).
                                    gf(2, CShort(v(i, l))) = 1 : gf(2, CShort(v(i, l) + 1)) = 1
                                End If
                            Else
                                ' Entry and exit x values converted to text columns, 7 units per
                                ' column.
                                r3(i, l) = Int(stm * r2(i, l) / 7 + 0.5) : r4(i, l) = Int(stm * r1(i, l) / 7 + 0.5)
                                b1(i, l) = Int(stm * r5(i, l) / 7 + 0.5) : b2(i, l) = Int(stm * r6(i, l) / 7 + 0.5)
                                ' Bit codes: erys is 1 for a first entry, 2 for a first exit, 3
                                ' for both. c is the same for the second pair.
                                erys = -(r3(i, l) > 0) - 2 * (r4(i, l) > 0)
                                c = -(b1(i, l) > 0) - 2 * (b2(i, l) > 0)
                                ' Labels start at the entry column, or at the exit column when
                                ' only an exit exists.
                                If erys <> 2 Then
                                    ok = r3(i, l) : e1 = 1
                                Else
                                    ok = r4(i, l) : e1 = 2
                                End If
                                ' z1 is the label tier: the symbol goes on row 11 + 4·z1 and the
                                ' body glyph two rows lower.
                                z1 = 0
                                While True
                                    op = 0
                                    ' A column is usable only if its tier count equals z1 and the
                                    ' column to its right, or else the one to its left (beyond
                                    ' column 8), is not above z1.
                                    If gf(1, CShort(ok)) = z1 Then
                                        If gf(1, CShort(ok + 1)) <= z1 Then
                                            op = ok
                                        ElseIf gf(1, CShort(ok - 1)) <= z1 And ok > 8 Then
                                            op = ok - 1
                                        End If
                                        If op > 0 Then
                                            barwa1(l)
                                            hlocate(11 + 4 * z1, op + 0.75 - 0.25 * (l = 1 Or l = 7) + 0.5 * (Left(horoskop, 11) = "okresharmon" And easp = 0))
                                            If Left(horoskop, 11) <> "okresharmon" Then
                                                hprint(Mid(kk, l, 1), graph)
                                                barwa0(i)
                                                hlocate(13 + 4 * z1, op + 0.5)
                                                hprint(Mid(pla, i, 1), graph)
                                            Else
                                                If l = 1 Then
                                                    barwa0(mdpb(i, 1))
                                                    If Mid(mdp, 2 * i - 1, 1) <> Mid(mdp, 2 * i, 1) Then hprint(Mid(mdp, 2 * i - 1, 1), graph)
                                                    hlocate(13 + 4 * z1, op + 0.5)
                                                    hprint(Mid(mdp, 2 * i, 1), graph)
                                                Else
                                                    barwa0(mdpb(i, 2)) : hprint(Mid(mdp, 2 * i, 1), graph)
                                                    hlocate(13 + 4 * z1, op + 0.5)
                                                    hprint(Mid(mdp, 2 * i - 1, 1), graph)
                                                End If
                                                k1 = k1 + 1
                                            End If
                                            ' Claims the column and its neighbour at tier z1 + 1;
                                            ' op - (op = ok) is op + 1 when op equals ok.
                                            fl = 1 : gf(1, CShort(ok)) = z1 + 1 : gf(1, CShort(op - (op = ok))) = z1 + 1
                                        End If
                                        gf(1, CShort(ok)) = z1 + 1
                                    End If
                                    kredka(16)
                                    ' On failure, tries the other recorded column of the pair, and
                                    ' otherwise goes up one tier.
                                    If fl = 0 Then
                                        If e1 = 1 Then
                                            If erys < 4 Then
                                                If erys > 1 Then
                                                    e1 = 2 : ok = r4(i, l)
                                                Else
                                                    z1 = z1 + 1
                                                End If
                                            Else
                                                If c > 1 Then
                                                    e1 = 2 : ok = b2(i, l)
                                                Else
                                                    z1 = z1 + 1
                                                End If
                                            End If
                                        ElseIf e1 = 2 Then
                                            If erys < 4 Then
                                                If erys <> 2 Then
                                                    e1 = 1 : ok = r3(i, l) : z1 = z1 + 1
                                                Else
                                                    z1 = z1 + 1
                                                End If
                                            Else
                                                If c <> 2 Then
                                                    e1 = 1 : ok = b1(i, l) : z1 = z1 + 1
                                                Else
                                                    z1 = z1 + 1
                                                End If
                                            End If
                                        End If
                                    Else
                                        fl = 0
                                        ' After placing a label, the second entry/exit pair, if
                                        ' recorded, is labelled next from tier 0; erys = 4 marks
                                        ' that the second pair is in progress.
                                        If erys = 4 Then GoTo L8
                                        If c > 0 Then
                                            erys = 4 : z1 = 0
                                            If c <> 2 Then
                                                ok = b1(i, l) : e1 = 1
                                            Else
                                                ok = b2(i, l) : e1 = 2
                                            End If
                                        Else
                                            Exit While
                                        End If
                                    End If
                                End While
                                fl = 0
                            End If
                        End If
L8:
                    Next
                End If
            Next
        End If
' Footer, reached at the end and through GoTo L9 when the single chosen body has no position.
L9:         hName("Arial") : hSize(6.5) : kredka(16) : hlocate(115, 8) : hprint(copy, graph)
        ' Chart-finished state for the rest of the program: the previous odkryj is kept in wyraz
        ' and odkryjold, and the menu offers Kontynuacja.
        wyraz = odkryj : odkryjold = odkryj : odkryj = "graf" : partra = "koniec" : wloz = False
        frmAstrolog.mnuKontynuacja.Visible = True : frmAstrolog.mnuKontynuacja.Text = "Kontynuacja"
    End Sub

End Module
