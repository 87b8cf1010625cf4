' Draws a circular chart onto the supplied Graphics in one pass. It draws twelve division lines
' with a glyph per sector, one or more rings of body markers whose labels are pushed inward to
' avoid clashes, optional fixed-star ticks, and aspect lines across the inner circle. Almost all
' state used here is not declared in the Sub: the centre m0/n0, the radii o0–o4, the colour barwa,
' the position arrays s1/s2/s3 and the division angles xx1/xx2/xx3. The helpers take little more
' than graph, so each group of assignments must come before the helper call that follows it. typ
' selects the layout: 1 gives one ring, values above 1 add an outer ring of s1 bodies around the
' s2 ring, and 4 loops back once more for an s3 ring. The highest label level reached is stored in
' amax, which sets the inner radius o4 and wsp the next time the chart is drawn.
Partial Module Proced
    ''' <summary>
    ''' Much of the arithmetic turns conditions into numbers, relying on CShort(True) = -1 and
    ''' CShort(False) = 0, so a term such as -5 * CShort(cond) adds 5 only when cond holds.
    ''' </summary>
    Sub kolko(ByVal graph As Graphics)
        Dim poziom(38) As Integer
        Dim i, wsp, pw, as2, gs As Integer, stb2, stb3, stbA, t2, xxd As Double, o1put As Single
        Dim p, pl, ps As Short, pb As Byte

        ToolTip = leonzodiak > 0
        ' st = 76 / 97 (about 0.7835) scales every radius below, for example o1 = 291 * st, about
        ' 228 pixels.
        st = 76 / 97

        nrkol = 0 : wpisAya = 0
        ' With typ = 4 and landscape screen mode (orient And Not drukuj), the centre becomes 406 -
        ' 86 - 48 + 22 = 294 across and 228 + 126 + 18 - 26 = 346 down. With typ = 1 and no
        ' landscape it stays at 406, 228.
        m0 = 406 + 86 * CShort(typ = 4) + 48 * CShort(orient And Not drukuj) - 22 * CShort(typ = 4 And orient And Not drukuj)
        n0 = 228 - 126 * CShort(typ = 4) - 18 * CShort(orient And Not drukuj) + 26 * CShort(typ = 4 And orient And Not drukuj)
        ' o1put stays at its default 0 unless ter and typ = 1. It is drawn only when lw = "r".
        o1 = 291 * st : If ter And typ = 1 Then o1put = 300 * st
        grubosc = 39 : pw = 0
        ' When a chart's bezdom flag is "t" or "h", its first division angle is forced to 0, so
        ' every rotation below starts from 0 degrees.
        If bezdom1 = "t" Or bezdom1 = "h" Then xx1(1) = 0
        If typ > 1 And (bezdom2 = "t" Or bezdom2 = "h") Then xx2(1) = 0
        If typ = 4 And bezdom3 = "t" Then xx3(1) = 0
        If typ > 1 Then
            ' xd is the first division angle reduced modulo 30, so 47.5 gives 17.5. The sector
            ' glyphs use the angle 15 - xd + 30 * p, which places each one midway between two
            ' 30-degree marks of the rotated scale.
            xd = xx2(1) - 30 * Int(xx2(1) / 30)
        Else
            If bezdom1 <> "t" And bezdom1 <> "h" Then
                xd = xx1(1) - 30 * Int(xx1(1) / 30)
            Else
                xd = 0
            End If
        End If
        upartyjas()
        kredka(16)
        grubosc = 1
        ' termy is drawn only for single-ring charts with ter set.
        If ter And typ = 1 Then
            If odkryj = "ciagly" Then
                termy(graph)
            Else
                termy(graph)
            End If
        End If

        If typ = 1 Then
            o2 = 241 * st
            ' With kolZyw, hfillKolko is called for the 12 sectors with outer radius o1, sector
            ' index i and width o1 - o2, and clearKolko then gets o2. All of this runs before any
            ' lines or glyphs are drawn.
            If kolZyw Then
                For i = 1 To 12
                    hfillKolko(CInt(o1), i, CInt(o1 - o2), graph)
                Next
                clearKolko(CInt(o2), graph)
            End If
            o3 = 232 * st
            ' The inner radius grows by 30 * st for each of the thresholds 5, 4 and 3 that amax is
            ' below. amax = 2 gives 44 + 90 = 134 * st, amax = 4 gives 74 * st, and amax of 5 or
            ' more keeps 44 * st.
            o4 = 44 * st - 30 * st * (CShort(amax < 5) + CShort(amax < 4) + CShort(amax < 3))
            ' wsp becomes 2 when amax < 3, equals amax when amax is 3 or 4, and is 5 above that.
            ' It later shortens the pw values of the aspect lines.
            wsp = -2 * CShort(amax < 3) - amax * CShort(amax = 3 Or amax = 4) - 5 * CShort(amax > 4)
        Else
            o2 = 206 * st : o3 = 164 * st
            If kolZyw Then
                For i = 1 To 12
                    hfillKolko(CInt(o2), i, CInt(o2 - o3), graph)
                Next
                clearKolko(CInt(o3), graph)
            End If
            ' The multi-ring layout uses fewer steps. amax below 2 gives 104 * st, amax = 2 gives
            ' 74 * st, and anything higher gives 44 * st. wsp is then 3, 4 or 5 in the same order.
            o4 = 44 * st - 30 * st * (CShort(amax < 3) + CShort(amax < 2))
            wsp = -3 * CShort(amax < 2) - 4 * CShort(amax = 2) - 5 * CShort(amax > 2)
        End If
        linasp = CByte(iDruk(3))
        ' A zero iDruk(3), or the three-ring layout, fixes the inner radius at 44 * st and sets
        ' wsp to 0. linasp = 0 also skips every aspect line at the end.
        If linasp = 0 Or typ = 4 Then o4 = 44 * st : wsp = 0
        ' kaa1 and kaa2 are set as a radius pair before krechy and kreski, which take only graph.
        ' barwa is forced to black for the first krechy call when kolZyw is set.
        If typ > 1 Then kaa1 = 206 * st Else kaa1 = 291 * st
        kaa2 = o3
        kredka(16)
        If kolZyw Then barwa = Color.Black
        krechy(graph)
        barwa = atrament

        ' For typ = 4, o0 = 376 * st becomes the outermost ring radius, and a second krechy pass
        ' runs between 297 * st and 285 * st.
        If typ = 4 Then
            o0 = 376 * st : kaa1 = 297 * st : kaa2 = 285 * st
            krechy(graph)
        End If

        ' Each layout sets the band for kreski. The multi-ring layout calls kreski twice, at
        ' 206–200 * st and then 170–164 * st. The last call is shared by all branches.
        If typ = 4 Then
            kaa1 = 294 * st : kaa2 = 288 * st
        ElseIf typ > 1 Then
            kaa1 = 206 * st : kaa2 = 200 * st : kreski(graph)
            kaa1 = 170 * st : kaa2 = 164 * st
        Else
            kaa1 = 241 * st : kaa2 = 232 * st
        End If
        kreski(graph)
        If typ > 1 Then xasc = xx2(1) Else xasc = xx1(1)
        ' xxd is the 30-degree sector index of the first division angle, minus 2, wrapped into
        ' 0..11. For example, xasc = 47.5 gives 1 - 2 = -1, which wraps to 11.
        xxd = Int(xasc / 30) - 2 : xxd -= 12 * Int(xxd / 12)

        ' qa(p) is each division angle measured from the first, normalised into 0..360 and shifted
        ' by 90, so the first always lands at 90. For example, xx2(p) = 10 with xx2(1) = 350 gives
        ' -340 + 360 + 90 = 110.
        For p = 1 To 12
            If typ > 1 Then
                qa(p) = xx2(p) - xx2(1) - 360 * Int((xx2(p) - xx2(1)) / 360) + 90
            Else
                qa(p) = xx1(p) - xx1(1) - 360 * Int((xx1(p) - xx1(1)) / 360) + 90
            End If
            ' The end points m4/n4 on radius o4 and m3/n3 on radius o3 are not local variables.
            ' They are set here before gruba, which takes only the index and graph.
            m4 = m0 - fnx(o4, qa(p)) : n4 = n0 + fny(o4, qa(p)) : m3 = m0 - fnx(o3, qa(p)) : n3 = n0 + fny(o3, qa(p))
            ' And binds tighter than Or. The test therefore reads as (typ = 1 with bezdom1 not "t"
            ' or "h") or (typ > 1, nrkol = 0, with bezdom2 not "t" or "h"). nrkol is still 0 at
            ' this point.
            If typ = 1 And bezdom1 <> "t" And bezdom1 <> "h" Or typ > 1 And nrkol = 0 And bezdom2 <> "t" And bezdom2 <> "h" Then gruba(p, graph)
            If typ > 1 Then ewka = CShort(185 * st) Else ewka = CShort(266 * st)
            mx = m0 - fnx(ewka, 15 - xd + 30 * p)
            ny = n0 + fny(ewka, 15 - xd + 30 * p)
            ' t2 maps xxd + p, which runs from 1 to 23, into 1..12 by subtracting 12 once the sum
            ' reaches 13. With xxd = 11, p = 1 gives 12 and p = 2 gives 1.
            t2 = xxd + p - 12 * Int((xxd + p) / 13)
            hName("Astrolog2")
            kredka(9)
            ' The size is 16 for one ring and 14 for more, because CShort(True) = -1.
            hSize(16 + 2 * CShort(typ > 1))
            ' Every sector glyph is bold except the one with t2 = 6.
            hBold(t2 <> 6)
            ' Pixel coordinates become hlocate's row and column by dividing y by 5.5 and x by 7,
            ' then applying fixed offsets.
            hlocate(ny / 5.5 - 1.0, mx / 7.0 - 1.3)
            ' The character code is 53 + t2 for t2 up to 10 (codes 54..63) and 54 + t2 beyond that
            ' (codes 65 and 66), which skips code 64.
            hprint(Chr(53 + t2 - CShort(t2 > 10)), graph)
            kredka(16)
        Next p

        ' Multi-ring charts also draw the s1 chart's twelve division angles xx1, rotated into the
        ' xx2 frame. Index 1 starts from the shorter radius 263 * st and additionally gets
        ' strzałka, with ewka set to 261 just before that call.
        If typ > 1 Then
            For p = 1 To 12
                qa(p) = xx1(p) - xx2(1) - 360 * Int((xx1(p) - xx2(1)) / 360) + 90
                If p = 1 Then
                    ewka = CShort(263 * st)
                Else
                    ewka = CShort(291 * st)
                End If
                ' m9/n9 on radius o1 are set here together with m3..n4, ready for gruba and
                ' strzałka.
                m3 = m0 - fnx(ewka, qa(p)) : n3 = n0 + fny(ewka, qa(p)) : m4 = m0 - fnx(o2, qa(p)) : n4 = n0 + fny(o2, qa(p))
                m9 = m0 - fnx(o1, qa(p)) : n9 = n0 + fny(o1, qa(p))
                If Not (bezdom1 = "t" Or bezdom1 = "h") Then
                    gruba(p, graph)
                    If p = 1 Then ewka = 261 : strzałka(p, graph)
                End If
                kredka(16)
            Next p
        End If

        ' stb (one ring) or stb2 (more rings) is the rotation added to every body position, so
        ' that a body at the first division angle lands at 90, matching qa(1). For example, xx1(1)
        ' = 15 gives stb = 75, so s1 = 15 is drawn at 90. sk is the difference between positions 2
        ' and 1, wrapped into 0..360.
        If typ > 1 And nrkol = 0 Then
            stb2 = 90 - xx2(1) : sk = s2(2) - s2(1)
        ElseIf nrkol = 2 Then
            stb2 = 90 - xx3(1) : sk = s3(2) - s3(1)
        Else
            stb = 90 - xx1(1) : sk = s1(2) - s1(1)
        End If
        sk -= 360 * Int(sk / 360)

        ' For a "horarna" chart the loop runs from 0 to 18 instead of 1 to 20, because
        ' CShort(True) = -1 lowers both bounds.
        For pl = 1 + CShort(horoskop = "horarna") To 20 + 2 * CShort(horoskop = "horarna")
            barwa2(CByte(pl))
            ' The filters work as follows. Bodies 13, 14, 19 and 20 are dropped when bezdom2 =
            ' "t". Bodies 6, 12, 16, 17, 19 and 20 each need their wys flag. Bodies 6, 11, 12 and
            ' 17 need -1 <= yy2 < 2500 unless nieradixA is one of the three named modes. "Projekt"
            ' narrows the set further, and a position of exactly 1000 is skipped.
            If typ > 1 Then
                If (pl = 13 Or pl = 14 Or pl > 18) And bezdom2 = "t" Then Continue For
                If (pl = 6 And Not wysCer Or pl = 12 And Not wysEri Or pl = 16 And Not wysCzK Or _
                pl = 17 And Not wysChi Or pl = 19 And Not wysVtx Or pl = 20 And Not wysPkt) Then Continue For
                If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And nieradixA <> "Projekt" And _
                nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And _
                (yy2 < -1 Or yy2 >= 2500) Then Continue For
                If nieradixA = "Projekt" And (pl > 14 Or ir2 = 1 And (pl > ip2 + CShort(pl = 12) And pl < 13) Or _
                pl = 6 And ip2 < 12) Then Continue For
                If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And s2(pl) = 1000 Then Continue For
                If pl = 17 And horoskop = "planetoidy" Then Continue For

                ' Every body that passes the filters gets a dot on circle o3, even if its glyph is
                ' suppressed just below.
                mx = m0 - fnx(o3, stb2 + s2(pl)) : ny = n0 + fny(o3, stb2 + s2(pl))
                barwa2(CByte(pl))
                okrag(mx, ny, 1, barwa, graph) : barwa = atrament
                ' Bodies 13 and 14 get only the dot unless their bezdom2 or mode condition holds.
                ' Any body sitting exactly on xx2(1) or xx2(10) is left unlabelled.
                If pl = 13 And bezdom2 <> "m" And nieradixA <> "Kontakt" And _
                nieradixA <> "Wektor chwili" And bezdom2 <> "h" Or s2(pl) = xx2(1) Then Continue For
                If pl = 14 And bezdom2 <> "a" And bezdom2 <> "h" Or s2(pl) = xx2(10) Then Continue For

                ' Glyphs start on radius 146 * st and move inward 27 * st per level, so level 2
                ' gives 92 * st.
                m5 = 146 * st : n5 = 146 * st
                mx = m0 - fnx(m5, stb2 + s2(pl)) : ny = n0 + fny(n5, stb2 + s2(pl))
                ' poziom(pl) is the label level. It starts at 0 and is compared only with earlier
                ' indices, whose levels are already final.
                poziom(pl) = 0
' The inner loop repeats the outer filters, so only labelled earlier bodies can push this one
' inward. After each bump the GoTo restarts the scan from the first index, because the new level
' and the wider gap change which bodies clash.
segment1:       For pb = 1 + CShort(horoskop = "horarna") To pl - 1
                    If pb = 13 And bezdom2 <> "m" And nieradixA <> "Kontakt" And _
                    nieradixA <> "Wektor chwili" And bezdom2 <> "h" Or s2(pb) = xx2(1) Then Continue For
                    If pb = 14 And bezdom2 <> "a" And bezdom2 <> "h" Or s2(pb) = xx2(10) Then Continue For
                    If (pb = 6 And Not wysCer Or pb = 12 And Not wysEri Or pb = 16 And Not wysCzK Or _
                    pb = 17 And Not wysChi Or pb = 19 And Not wysVtx Or pb = 20 And Not wysPkt) Then Continue For
                    If (pb = 6 Or pb = 11 Or pb = 12 Or pb = 17) And nieradixA <> "Projekt" And _
                    nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And _
                    (yy2 < -1 Or yy2 >= 2500) Then Continue For
                    If nieradixA = "Projekt" And (pb > 14 Or ir2 = 1 And (pb > ip2 + CShort(pb = 12) And pb < 13) Or pb = 6 And ip2 < 12) Then Continue For
                    If (pb = 6 Or pb = 11 Or pb = 12 Or pb = 17) And s2(pb) = 1000 Then Continue For

                    ' Two bodies clash when they share a level and are less than gs degrees apart,
                    ' counting wrap-around. At level 0, gs = 9, so 100 and 105 clash (5 < 9) and
                    ' 358 and 3 clash (355 > 351). The body then moves to level 1, where level-0
                    ' neighbours no longer count.
                    gs = 9 + poziom(pl)
                    If poziom(pl) = poziom(pb) And (Math.Abs(s2(pl) - s2(pb)) < gs Or _
                    Math.Abs(s2(pl) - s2(pb)) > 360 - gs) Then poziom(pl) += 1 : GoTo segment1
                Next pb
                mx = m0 - fnx(m5 - 27 * st * poziom(pl), stb2 + s2(pl))
                ny = n0 + fny(n5 - 27 * st * poziom(pl), stb2 + s2(pl))
            Else
                ' The single-ring filters mirror the multi-ring ones but use bezdom1, yy1 and lw.
                ' Here lw = "%" takes the place of "Projekt", and lw = "k" also lifts the year
                ' limit.
                If (pl = 13 Or pl = 14 Or pl > 18) And bezdom1 = "t" Then Continue For
                If (pl = 6 And Not wysCer Or pl = 12 And Not wysEri Or pl = 16 And Not wysCzK Or _
                pl = 17 And Not wysChi Or pl = 19 And Not wysVtx Or pl = 20 And Not wysPkt) Then Continue For
                If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And lw <> "%" And lw <> "k" And _
                (yy1 < -1 Or yy1 >= 2500) Then Continue For
                If lw = "%" And (pl > 14 Or _
                ir1 = 1 And (pl > ip1 + CShort(pl = 12) And pl < 13 Or pl = 6 And ip1 < 12)) Then Continue For
                If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And s1(pl) = 1000 Then Continue For

                mx = m0 - fnx(237 * st, stb + s1(pl)) : ny = n0 + fny(237 * st, stb + s1(pl))
                ' With lw = "r" and aw = "e", bodies 13 and 14 get red and fuchsia dots instead of
                ' their barwa2 colour.
                If pl = 13 And lw = "r" And aw = "e" Then
                    okrag(mx, ny, 1, Color.Red, graph)
                ElseIf pl = 14 And lw = "r" And aw = "e" Then
                    okrag(mx, ny, 1, Color.Fuchsia, graph)
                Else
                    barwa2(CByte(pl))
                    okrag(mx, ny, 1, barwa, graph)
                End If
                barwa = atrament
                If pl = 13 And bezdom1 <> "m" And lw <> "k" And bezdom1 <> "h" Then Continue For
                If pl = 14 And bezdom1 <> "a" And bezdom1 <> "h" Then Continue For
                ' Single-ring glyphs start at 215 * st across and 216 * st down, and step inward
                ' 30 * st per level.
                m5 = 215 * st : n5 = 216 * st
                mx = m0 - fnx(m5, stb + s1(pl)) : ny = n0 + fny(n5, stb + s1(pl))
                poziom(pl) = 0
segment2:       For ps = 1 + CShort(horoskop = "horarna") To pl - 1
                    If ps = 13 And bezdom1 <> "m" And lw <> "k" And bezdom1 <> "h" Then Continue For
                    If ps = 14 And bezdom1 <> "a" And bezdom1 <> "h" Then Continue For
                    If (ps = 6 And Not wysCer Or ps = 12 And Not wysEri Or ps = 16 And Not wysCzK Or _
                    ps = 17 And Not wysChi Or ps = 19 And Not wysVtx Or ps = 20 And Not wysPkt) Then Continue For
                    If (ps = 6 Or ps = 11 Or ps = 12 Or ps = 17) And lw <> "%" And lw <> "k" And _
                    (yy1 < -1 Or yy1 >= 2500) Then Continue For
                    If lw = "%" And (ps > 14 Or ir1 = 1 And (ps > ip1 + CShort(ps = 12) And ps < 13 Or ps = 6 And ip1 < 12)) Then Continue For
                    If (ps = 6 Or ps = 11 Or ps = 12 Or ps = 17) And s1(ps) = 1000 Then Continue For

                    ' The gap widens with level, faster above level 2, and is one degree smaller
                    ' for indices above 14. For pl up to 14, levels 0, 1, 2, 3, 4, 5, 6 and 7 give
                    ' gaps of 8, 9, 10, 12, 15, 20, 30 and 45.
                    gs = 8 + poziom(pl) + CShort(pl > 14) - CShort(poziom(pl) > 2) - 2 * CShort(poziom(pl) > 3) - 4 * CShort(poziom(pl) > 4) - 9 * CShort(poziom(pl) > 5) - 14 * CShort(poziom(pl) > 6)
                    If poziom(pl) = poziom(ps) And (Math.Abs(s1(pl) - s1(ps)) < gs Or _
                    Math.Abs(s1(pl) - s1(ps)) > 360 - gs) Then poziom(pl) += 1 : GoTo segment2
                Next ps
                ' amax only ever rises in this Sub; it is never reset here.
                If poziom(pl) > amax Then amax = CByte(poziom(pl)) : amaxDor = amax
                mx = m0 - fnx(m5 - 30 * st * poziom(pl), stb + s1(pl))
                ny = n0 + fny(n5 - 30 * st * poziom(pl), stb + s1(pl))
            End If
            ' gumuj is set to True just before each rysujPlanety call.
            gumuj = True
            rysujPlanety(pl, graph)
            retry(pl, graph)
        Next pl

        ' Fixed stars are drawn only for "radix" charts when gwiazda(0) is set. Each entry from 1
        ' to 126 whose flag is set gets a tick from 234 * st to 225 * st at stb + gwiazZod(p),
        ' with its gw0 label at 250 * st.
        If horoskop = "radix" And gwiazda(0) Then
            If kolZyw Then barwa = Color.Navy Else barwa = Color.Red
            For p = 1 To 126
                If gwiazda(p) Then
                    m3 = m0 - fnx(234 * st, stb + gwiazZod(p)) : n3 = n0 + fny(234 * st, stb + gwiazZod(p))
                    m4 = m0 - fnx(225 * st, stb + gwiazZod(p)) : n4 = n0 + fny(225 * st, stb + gwiazZod(p))
                    hline(m3, n3, m4, n4, graph)
                    hName("Arial") : hSize(7)
                    mx = m0 - fnx(250 * st, stb + gwiazZod(p))
                    ny = n0 + fny(250 * st, stb + gwiazZod(p))
                    ' (mx > 120) And (mx < 200) is a Boolean And that converts to -1, so labels
                    ' whose x falls between those pixels move one column left.
                    hlocate(ny / 5.5, mx / 7.0 + CShort((mx > 120) And (mx < 200)))
                    hprint(gw0(p), graph)
                End If
            Next p
            ' odkryj is cleared after the stars are drawn.
            barwa = atrament : odkryj = ""
        End If
' segment3 runs once for typ 2 and 3, and twice for typ 4 via the jump back further down. nrkol
' counts the pass: 1 draws the s1 ring (or parab/pa when lw is "q" or "g"), and 2 draws the s3
' ring.
segment3: If typ > 1 Then
            nrkol += 1
            If nrkol = 1 Then
                ' qa(1) still holds the first xx1 angle from the loop above, so stb2 places the s1
                ' chart's first division angle where its outer division line was drawn.
                stb2 = qa(1) - xx1(1) : sk = s1(2) - s1(1)
            Else
                ' stb3 places xx3(1) relative to xx2(1) the same way qa does, and stb2 then
                ' rotates the s3 positions onto it.
                stb3 = xx3(1) - xx2(1) - 360 * Int((xx3(1) - xx2(1)) / 360) + 90
                stb2 = stb3 - xx3(1) : sk = s3(2) - s3(1)
            End If
            sk -= 360 * Int(sk / 360)

            ' The upper bound is 20 normally, 6 for "planetoidy", 38 for lw "q" or "g", and 24
            ' when both apply. poziom has room for index 38.
            For pl = 1 To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy") - 18 * CShort(lw = "q" Or lw = "g")
                ' For lw = "q", the parab entries are dotted on radius 206 * st with no filters.
                ' Their glyphs step inward from 277 * st by 24 * st per level.
                If lw = "q" Then
                    kredka(16)
                    mx = m0 - fnx(206 * st, stb2 + parab(pl)) : ny = n0 + fny(206 * st, stb2 + parab(pl))
                    okrag(mx, ny, 1, barwa, graph)
                    m5 = 277 * st : n5 = 277 * st
                    poziom(pl) = 0
segment4:           For pb = 1 To pl - 1
                        ' CInt rounds halves to even, so gs is 5, 6, 6, 6 and 7 for levels 0 to 4.
                        gs = CInt(5 + 0.5 * poziom(pl)) : as2 = 360 - gs
                        If poziom(pl) = poziom(pb) And (Math.Abs(parab(pl) - parab(pb)) < gs Or _
                        Math.Abs(parab(pl) - parab(pb)) > as2) Then poziom(pl) += 1 : GoTo segment4
                    Next pb
                    mx = m0 - fnx(m5 - 24 * st * poziom(pl), stb2 + parab(pl)) + 4
                    ny = n0 + fny(n5 - 24 * st * poziom(pl), stb2 + parab(pl))
                ElseIf lw = "g" Then
                    kredka(16)
                    mx = m0 - fnx(206 * st, stb2 + pa(pl)) : ny = n0 + fny(206 * st, stb2 + pa(pl))
                    okrag(mx, ny, 1, barwa, graph)
                    m5 = 274 * st : n5 = 274 * st
                    poziom(pl) = 0
segment5:           For pb = 1 To pl - 1
                        gs = CInt(5.5 + 0.5 * poziom(pl)) : as2 = 360 - gs
                        If poziom(pl) = poziom(pb) And (Math.Abs(pa(pl) - pa(pb)) < gs Or _
                        Math.Abs(pa(pl) - pa(pb)) > as2) Then poziom(pl) += 1 : GoTo segment5
                    Next pb
                    mx = m0 - fnx(m5 - 21 * st * poziom(pl), stb2 + pa(pl)) : ny = n0 + fny(n5 - 21 * st * poziom(pl), stb2 + pa(pl))
                ElseIf nrkol = 2 Then
                    If (pl = 13 Or pl = 14 Or pl > 18) And bezdom3 = "t" Then Continue For
                    If (pl = 6 And Not wysCer Or pl = 12 And Not wysEri Or _
                    pl = 16 And Not wysCzK Or pl = 17 And Not wysChi Or pl = 19 And Not wysVtx Or _
                    pl = 20 And Not wysPkt) Then Continue For
                    If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And nieradix3 <> "Projekt" And _
                    nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" And _
                    (yy3 < -1 Or yy3 >= 2500) Then Continue For
                    If nieradix3 = "Projekt" And (pl > 14 Or ir3 = 1 And (pl > ip3 + CShort(pl = 12) And pl < 13 Or _
                    pl = 6 And ip3 < 12)) Then Continue For
                    If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And s3(pl) = 1000 Then Continue For
                    barwa2(CByte(pl))
                    mx = m0 - fnx(o0, stb2 + s3(pl)) : ny = n0 + fny(o0, stb2 + s3(pl))
                    barwa2(CByte(pl))
                    okrag(mx, ny, 1, barwa, graph) : barwa = atrament
                    If pl = 13 And bezdom3 <> "m" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Or s3(pl) = xx3(1) Then Continue For
                    If pl = 14 And bezdom3 <> "a" Or s3(pl) = xx3(10) Then Continue For
                    ' s3 glyphs start at 359 * st and step 27 * st inward per level.
                    m5 = 359 * st : n5 = 359 * st
                    mx = m0 - fnx(m5, stb2 + s3(pl)) : ny = n0 + fny(n5, stb2 + s3(pl))
                    poziom(pl) = 0
segment6:           For pb = 1 To pl - 1
                        If pb = 13 And bezdom3 <> "m" And nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" Or s3(pb) = xx3(1) Then Continue For
                        If pb = 14 And bezdom3 <> "a" Or s3(pb) = xx3(10) Then Continue For
                        If (pb = 6 And Not wysCer Or pb = 12 And Not wysEri Or pb = 16 And Not wysCzK Or _
                        pb = 17 And Not wysChi Or pb = 19 And Not wysVtx Or pb = 20 And Not wysPkt) Then Continue For
                        If (pb = 6 Or pb = 11 Or pb = 12 Or pb = 17) And nieradix3 <> "Projekt" And _
                        nieradix3 <> "Kontakt" And nieradix3 <> "Wektor chwili" And _
                        (yy3 < -1 Or yy3 >= 2500) Then Continue For
                        If lw = "%" And (pb > 14 Or ir3 = 1 And (pb > ip3 + CShort(pb = 12) And pb < 13 Or pb = 6 And ip3 < 12)) Then Continue For
                        If (pb = 6 Or pb = 11 Or pb = 12 Or pb = 17) And s3(pb) = 1000 Then Continue For

                        ' This ring has the narrowest gap, 4 at level 0. Indices above 12 give 3.5
                        ' there, which CInt also rounds to 4.
                        gs = CInt(4 + 0.25 * poziom(pl) + 0.5 * CShort(pl > 12))
                        If poziom(pl) = poziom(pb) And (Math.Abs(s3(pl) - s3(pb)) < gs Or _
                        Math.Abs(s3(pl) - s3(pb)) > 360 - gs) Then poziom(pl) += 1 : GoTo segment6
                    Next pb
                    mx = m0 - fnx(m5 - 27 * st * poziom(pl), stb2 + s3(pl))
                    ny = n0 + fny(n5 - 27 * st * poziom(pl), stb2 + s3(pl))
                Else
                    ' In "planetoidy" mode the filters are bypassed. Each index jumps straight to
                    ' drawing, except index 1 with wysCer and index 6 with wysEri, which are
                    ' skipped.
                    If Left(horoskop, 10) = "planetoidy" Then
                        If Not (pl = 1 And wysCer) And Not (pl = 6 And wysEri) Then GoTo segment7
                        Continue For
                    End If
                    If (pl = 13 Or pl = 14 Or pl > 18) And bezdom1 = "t" Then Continue For
                    ' With typ = 2, only indices for which WybranaPlaneta(tpd, pl) is true are
                    ' drawn, both here and as clash partners.
                    If typ = 2 And Not WybranaPlaneta(tpd, pl) Then Continue For
                    If (pl = 6 And Not wysCer Or _
                    pl = 12 And Not wysEri Or pl = 16 And Not wysCzK Or _
                    pl = 17 And Not wysChi Or pl = 19 And Not wysVtx Or _
                    pl = 20 And Not wysPkt) Then Continue For
                    If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And _
                    (typ = 2 Or typ > 2 And (nieradixB <> "Projekt" And _
                        nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili")) And _
                        (yy1 < -1 Or yy1 >= 2500) Then Continue For
                    If typ > 2 And nieradixB = "Projekt" And (pl > 14 Or ir1 = 1 And (pl > ip1 + _
                    CShort(pl = 12) And pl < 13 Or _
                    pl = 6 And ip1 < 12)) Then Continue For
                    If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And s1(pl) = 1000 Then Continue For
' All "planetoidy" bodies share the colour from barwa2(17).
segment7:           If Left(horoskop, 10) = "planetoidy" Then
                        barwa2(17)
                    Else
                        barwa2(CByte(pl))
                    End If
                    ' Dots sit on circle o2. Glyphs start from 274 * st and step 28 * st inward
                    ' per level.
                    mx = m0 - fnx(o2, stb2 + s1(pl)) : ny = n0 + fny(o2, stb2 + s1(pl))
                    okrag(mx, ny, 1, barwa, graph) : barwa = atrament
                    If pl = 13 And bezdom1 <> "m" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili" And _
                    bezdom1 <> "h" Or s1(pl) = xx1(1) Then Continue For
                    If pl = 14 And bezdom1 <> "a" And bezdom1 <> "h" Or s1(pl) = xx1(10) Then Continue For
                    m5 = 274 * st : n5 = 274 * st
                    poziom(pl) = 0
' In "planetoidy" mode with wysCer, the scan starts at 2 because index 1 was not drawn.
segment8:           For pb = 1 - CShort(Left(horoskop, 10) = "planetoidy" And wysCer) To pl - 1
                        If pb = 13 And bezdom1 <> "m" And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili" And _
                        bezdom1 <> "h" Or s1(pb) = xx1(1) Then Continue For
                        If pb = 14 And bezdom1 <> "a" And bezdom1 <> "h" Or s1(pb) = xx1(10) Then Continue For
                        If typ = 2 And Not WybranaPlaneta(tpd, pb) Then Continue For
                        If (pb = 6 And Not wysCer Or _
                        pb = 12 And Not wysEri Or pb = 16 And Not wysCzK Or _
                        pb = 17 And Not wysChi Or pb = 19 And Not wysVtx Or _
                        pb = 20 And Not wysPkt) Then Continue For
                        If (pb = 6 Or pb = 11 Or pb = 12 Or pb = 17) And _
                        (typ = 2 Or typ > 2 And (nieradixB <> "Projekt" And _
                            nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili")) And _
                             (yy1 < -1 Or yy1 >= 2500) Then Continue For
                        If lw = "%" And (pb > 14 Or ir1 = 1 And (pb > ip1 + _
                        CShort(pb = 12) And pb < 13 Or _
                        pb = 6 And ip1 < 12)) Then Continue For
                        If (pb = 6 Or pb = 11 Or pb = 12 Or pb = 17) And s1(pb) = 1000 Then Continue For

                        gs = CInt(5 + 0.5 * poziom(pl))
                        If poziom(pl) = poziom(pb) And (Math.Abs(s1(pl) - s1(pb)) < gs Or _
                        Math.Abs(s1(pl) - s1(pb)) > 360 - gs) Then poziom(pl) += 1 : GoTo segment8
                    Next pb
                    mx = m0 - fnx(m5 - 28 * st * poziom(pl), stb2 + s1(pl))
                    ny = n0 + fny(n5 - 28 * st * poziom(pl), stb2 + s1(pl))
                End If

                ' In "planetoidy" mode each index prints a fixed character placed by locate1.
                ' Indices 1 and 6 use size 13 and the rest use 15.
                If Left(horoskop, 10) = "planetoidy" Then
                    hName("Astrolog2") : hBold(True) : hSize(15 + 2 * CShort(pl = 1 Or pl = 6))
                    locate1(CByte(pl))
                    If pl = 1 And Not wysCer Then hprint("&", graph)
                    If pl = 2 Then hprint("R", graph)
                    If pl = 3 Then hprint("S", graph)
                    If pl = 4 Then hprint("T", graph)
                    If pl = 5 Then hprint("1", graph)
                    If pl = 6 And Not wysEri Then hprint(",", graph)
                    hBold(False) : kredka(16)
                    retry(pl, graph)
                ElseIf lw = "q" Then
                    hSize(14.0) : hlocate(ny / 5.5 - 0.5, mx / 7.0 - 0.8)
                    hName("Astrolog2") : hprint(Mid(spa, pl, 1), graph)
                ElseIf lw = "g" Then
                    hSize(7.5) : hName("Astrolog1") : hlocate(ny / 5.5 - 1.0, mx / 7.0 + 0.6)
                    If Mid(gw2, 4 * pl - 3, 1) = "M" Then hSize(8.0) : hName("Arial")
                    hprint(Mid(gw2, 4 * pl - 3, 1), graph)
                    hSize(8.0) : hName("Arial") : hlocate(ny / 5.5 + 1.0, mx / 7.0 - 0.3)
                    hprint(Mid(gw2, 4 * pl - 2, 3), graph)
                Else
                    If typ > 1 Then rysujPlanety(pl, graph) : retry(pl, graph)
                End If

                If poziom(pl) > amax Then amax = CByte(poziom(pl)) : amaxDor = amax
            Next pl
        End If

        kredka(16)
        ' For typ = 4, the first outer pass jumps back to segment3, so nrkol becomes 2 and the s3
        ' ring is drawn. kredka(16) runs before the jump.
        If typ = 4 And nrkol = 1 Then GoTo segment3

        ' Ring outlines at radii o1 to o4 around m0, n0 are drawn after all markers and labels.
        okrag(m0, n0, o1, atrament, graph) : okrag(m0, n0, o2, atrament, graph)
        okrag(m0, n0, o3, atrament, graph) : okrag(m0, n0, o4, atrament, graph)
        If lw = "r" Then okrag(m0, n0, o1put, atrament, graph)
        ' The three-ring layout ends after its extra o0 circle, with no legend and no aspect
        ' lines.
        If typ = 4 Then okrag(m0, n0, o0, atrament, graph) : Exit Sub

        ' The legend appears only for single-ring charts with ter set, ved off and odkryj not
        ' "ciagly". In landscape screen mode its text moves 8 columns left and the rectangles move
        ' 56 pixels left.
        If ter And typ = 1 And Not ved And odkryj <> "ciagly" Then
            hSize(8.0) : hName("Arial")
            ' terEgip moves the title two columns right.
            hlocate(0, 79.2 + 8 * CShort(orient And Not drukuj) - 2 * CShort(terEgip))
            If terEgip Then hprint("Termy egipskie", graph) Else hprint("Termy ptolemejskie", graph)
            hName("Astrolog1")
            ' The five characters taken from pla (positions 3, 4, 5, 7 and 8) are printed at rows
            ' 2.5 to 10.5, two rows apart. The rectangles below step 11 pixels down, from 11 to
            ' 55.
            hlocate(2.5, 84 + 8 * CShort(orient And Not drukuj)) : hprint(Mid(pla, 3, 1), graph)
            hlocate(4.5, 84 + 8 * CShort(orient And Not drukuj)) : hprint(Mid(pla, 4, 1), graph)
            hlocate(6.5, 84 + 8 * CShort(orient And Not drukuj)) : hprint(Mid(pla, 5, 1), graph)
            hlocate(8.5, 84 + 8 * CShort(orient And Not drukuj)) : hprint(Mid(pla, 7, 1), graph)
            hlocate(10.5, 84 + 8 * CShort(orient And Not drukuj)) : hprint(Mid(pla, 8, 1), graph)
            barwa = Color.DarkOrange : hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 11, _
            630 + 56 * CShort(orient And Not drukuj), 16, graph)
            barwa = Color.LimeGreen : hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 22, _
            630 + 56 * CShort(orient And Not drukuj), 27, graph)
            barwa = Color.Red : hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 33, _
            630 + 56 * CShort(orient And Not drukuj), 38, graph)
            barwa = Color.MediumBlue : hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 44, _
            630 + 56 * CShort(orient And Not drukuj), 49, graph)
            barwa = Color.DarkViolet : hprostokatpelny(596 + 56 * CShort(orient And Not drukuj), 55, _
            630 + 56 * CShort(orient And Not drukuj), 60, graph)
            barwa = atrament
        End If

        hName("Arial")
        ' Aspect lines are drawn only when linasp is non-zero. Multi-ring charts add a circle at
        ' o4 - 6, where the second point of each pair is placed.
        If linasp > 0 Then
            If typ > 1 Then okrag(m0, n0, o4 - 6, atrament, graph)
            ' The bounds match the outer-ring pass, starting at 0 for "horarna".
            For pl = 1 + CShort(horoskop = "horarna") To 20 + 14 * CShort(Left(horoskop, 10) = "planetoidy") - 18 * CShort(lw = "q" Or lw = "g")
                ' The empty Then branch lets lw "q", lw "g" and "planetoidy" skip every filter.
                If lw = "q" Or lw = "g" Or Left(horoskop, 10) = "planetoidy" Then
                Else
                    If (pl = 13 Or pl = 14 Or pl > 18) And bezdom1 = "t" Then Continue For
                    If typ = 2 And Not WybranaPlaneta(tpd, pl) Then Continue For
                    If (pl = 6 And Not wysCer Or _
                    pl = 12 And Not wysEri Or pl = 16 And Not wysCzK Or _
                    pl = 17 And Not wysChi Or pl = 19 And Not wysVtx Or _
                    pl = 20 And Not wysPkt) Then Continue For
                    If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And _
                    (typ = 2 Or typ > 2 And (nieradixB <> "Projekt" And _
                        nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili")) And _
                        (yy1 < -1 Or yy1 >= 2500) Then Continue For
                    ' Here lw = "%" and typ > 2 with "Projekt" share the same restriction.
                    If (lw = "%" Or (typ > 2 And nieradixB = "Projekt")) And (pl > 14 Or ir1 = 1 And (pl > ip1 + _
                    CShort(pl = 12) And pl < 13 Or _
                    pl = 6 And ip1 < 12)) Then Continue For
                    If (pl = 6 Or pl = 11 Or pl = 12 Or pl = 17) And s1(pl) = 1000 Then Continue For
                End If
                ' stbA is the rotation of the first point of each pair: stb for one ring, or stb2
                ' as left by the outer-ring pass.
                If typ = 1 Then stbA = stb Else stbA = stb2
                If lw = "q" Then
                    mi = m0 - fnx(o4, stbA + parab(pl)) : ni = n0 + fny(o4, stbA + parab(pl))
                ElseIf lw = "g" Then
                    mi = m0 - fnx(o4, stbA + pa(pl)) : ni = n0 + fny(o4, stbA + pa(pl))
                Else
                    mi = m0 - fnx(o4, stbA + s1(pl)) : ni = n0 + fny(o4, stbA + s1(pl))
                End If
                ' With kolor = 0 every aspect point is black. In "planetoidy" mode, index 1 with
                ' wysCer and index 6 with wysEri are skipped here, just as they were when drawn.
                If kolor = 0 Then
                    barwa = Color.Black
                ElseIf Left(horoskop, 10) = "planetoidy" Then
                    If pl = 1 And wysCer Or pl = 6 And wysEri Then Continue For
                    barwa2(17)
                ElseIf lw = "q" Or lw = "g" Then
                    barwa2(14)
                Else
                    barwa2(CByte(pl))
                End If
                okrag(mi, ni, 1, barwa, graph) : barwa = atrament
                ' For one ring the upper bound is pl - 1, so each unordered pair is visited once.
                ' For more rings it is 20, pairing pl with every index of the s2 chart. With
                ' "horarna" the inner index starts at 0.
                For ps = 1 + CShort(horoskop = "horarna") To (1 - pl) * CShort(typ = 1) - 20 * CShort(typ > 1)
                    If (ps = 13 Or ps = 14 Or ps > 18) And bezdom1 = "t" Then Continue For
                    If (ps = 6 And Not wysCer Or ps = 12 And Not wysEri Or ps = 16 And Not wysCzK Or _
                    ps = 17 And Not wysChi Or ps = 19 And Not wysVtx Or ps = 20 And Not wysPkt) Then Continue For
                    ' The year rule uses yy1 with lw for one ring, and yy2 with nieradixA for more
                    ' rings.
                    If (ps = 6 Or ps = 11 Or ps = 12 Or ps = 17) And _
                    (typ = 1 And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or _
                    typ > 1 And nieradixA <> "Projekt" And nieradixA <> "Kontakt" And _
                    nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500)) Then Continue For
                    If lw = "%" And (ps > 14 Or ir1 = 1 And (ps > ip1 + CShort(ps = 12) And ps < 13 Or ps = 6 And ip1 < 12)) Then Continue For
                    If typ > 1 And nieradixA = "Projekt" And (ps > 14 Or ir2 = 1 And (ps > ip2 + _
                    CShort(ps = 12) And ps < 13 Or _
                    ps = 6 And ip2 < 12)) Then Continue For
                    If (ps = 6 Or ps = 11 Or ps = 12 Or ps = 17) And s1(ps) = 1000 Then Continue For

                    ' The partner point lies on o4 for one ring and on o4 - 6 otherwise. Its angle
                    ' is stbA + s1(ps) or stbA + s2(ps) respectively.
                    mj = m0 - fnx(o4 + 6 * CShort(typ > 1), stbA - s1(ps) * CShort(typ = 1) - s2(ps) * CShort(typ > 1))
                    nj = n0 + fny(o4 + 6 * CShort(typ > 1), stbA - s1(ps) * CShort(typ = 1) - s2(ps) * CShort(typ > 1))
                    If typ > 1 Then barwa2(CByte(ps)) : okrag(mj, nj, 1, barwa, graph)
                    If lw = "q" Then t(pl, ps) = Math.Abs(parab(pl) - s2(ps))
                    If lw = "g" Then t(pl, ps) = Math.Abs(pa(pl) - s2(ps))
                    ' t is the absolute value of s1(pl) - s1(ps) for one ring, or of s1(pl) -
                    ' s2(ps) otherwise, folded into 0..180. For example, 350 and 10 give 340,
                    ' which folds to 20.
                    If lw <> "q" And lw <> "g" Then t(pl, ps) = Math.Abs(s1(pl) + s1(ps) * CShort(typ = 1) + s2(ps) * CShort(typ > 1))
                    If t(pl, ps) > 180 Then t(pl, ps) = 360 - t(pl, ps)
                    ' Before each test, k is set and kolkozak(pl, ps) is called. A line is drawn
                    ' only when the separation then lies within ik of the target angle.
                    grubosc = 1 : kredka(10 * kolor) : k = 3 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 60) < ik Then hline(mi, ni, mj, nj, graph) 'sekstyl
                    k = 5 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 120) < ik Then hline(mi, ni, mj, nj, graph) 'trygon
                    k = 2 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 30) < ik Then hline(mi, ni, mj, nj, graph) 'semisekstyl
                    ' Zero-degree pairs are tested only in multi-ring charts.
                    If typ > 1 Then
                        kredka(14 * kolor) : k = 1 : kolkozak(pl, ps)
                        If Math.Abs(t(pl, ps)) < ik Then hline(mi, ni, mj, nj, graph) 'koniunkcja
                    End If
                    ' pw is set before hlinprzer or hlindot (tlo picks the first when above 0). It
                    ' is 27 - 4 * wsp for 90 and 45 degrees, 39 - 6 * wsp for 180, and 77 - 12 *
                    ' wsp for 150 and 135. With wsp = 2 these give 19, 27 and 53.
                    kredka(12 * kolor) : pw = 0 : k = 4 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 90) < ik Then 'kwadratura
                        pw = 27 - 4 * wsp
                        If tlo > 0 Then hlinprzer(mi, ni, mj, nj, graph) Else hlindot(mi, ni, mj, nj, graph)
                    End If
                    k = 13 : kolkozak(pl, ps)
                    ' The 45-degree and 135-degree tests also require asma.
                    If Math.Abs(t(pl, ps) - 45) < ik And asma Then 'pol-kwadratura
                        pw = 27 - 4 * wsp
                        If tlo > 0 Then hlinprzer(mi, ni, mj, nj, graph) Else hlindot(mi, ni, mj, nj, graph)
                    End If
                    k = 7 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 180) < ik Then 'opozycja
                        pw = 39 - 6 * wsp
                        If tlo > 0 Then hlinprzer(mi, ni, mj, nj, graph) Else hlindot(mi, ni, mj, nj, graph)
                    End If
                    k = 6 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 150) < ik Then 'kwinkunks
                        pw = 77 - 12 * wsp
                        If tlo > 0 Then hlinprzer(mi, ni, mj, nj, graph) Else hlindot(mi, ni, mj, nj, graph)
                    End If
                    k = 15 : kolkozak(pl, ps)
                    If Math.Abs(t(pl, ps) - 135) < ik And asma Then
                        pw = 77 - 12 * wsp
                        If tlo > 0 Then hlinprzer(mi, ni, mj, nj, graph) Else hlindot(mi, ni, mj, nj, graph)
                    End If
                Next ps
            Next pl
        End If
        ' The colour and line width are restored after the aspect pass, and also when linasp is 0.
        kredka(16) : grubosc = 1
    End Sub

End Module
