' Searches the pair codes in av for groups of the 18 points and sends every shape it finds to
' figkolko for drawing on the given Graphics, then prints a count line. It first works out which
' points may take part for chart A, and for chart B when typ > 1. It then runs nineteen passes.
' Each pass calls ZerowaniePlanet and loads the pairs with its own av codes into a and b. It then
' repeatedly calls GrupowaniePlanet, reads fig(1..l) as the current group, narrows it, stores
' shapes in pl and hands them to IleFigur and figkolko. Module state carries the work between
' steps: k, a and b hold the pending pairs, l0 is set before each figkolko call, lf and ls give
' the count and size of stored figures, and l1 totals them. Any pass ends the whole routine as
' soon as odkryj is empty.
Partial Module Proced
    ''' <summary>
    ''' graph is never drawn on directly here; it is only passed to wstawLogo, hprint, podglowka and
    ''' figkolko. Every pass checks odkryj at the top of its loop and right after each figkolko
    ''' call. An early return skips all later passes, the summary line and the final grubosc
    ''' assignment.
    ''' </summary>
    Public Sub FiguryPlanetarne(ByVal graph As System.Drawing.Graphics)
        ' Chart B's flags are set only when typ > 1. okBn decides whether point n may stand on the
        ' partner side of a pair, and amcB does the same for points 13 and 14. They stay False for
        ' typ = 1, which does not matter because every read of them sits behind a typ > 1 test.
        Dim amcB, okB6, okB16, okB11, okB12, okB17, okB10, okB15, okB9 As Boolean
        ' left2 and left3 hold how many group members survive the narrowing before the four-point
        ' figures of passes 6 and 19 are drawn. They start at 0 and are assigned only inside those
        ' narrowing branches, so otherwise they keep what an earlier group left.
        Dim left2, left3 As Integer
        ' mark is reused for several jobs. In pass 1 it holds the weight for each da bin and then
        ' the members of a clique. In the narrowing steps it holds a keep flag per member, and in
        ' the ufp pruning a keep flag per stored triple. Its size of 36 covers all of these uses.
        Dim mark(36) As Double
        ' num is scratch: the heaviest da bin and the clique size in pass 1, and the wrapped
        ' separation between two points in the ring passes.
        Dim num As Double
        ' sum2(1..12) holds the weight for each fi value, in the same way that mark holds it for
        ' each da value in pass 1.
        Dim sum2(12) As Double
        Dim num2 As Double
        ' keep(n) is 1 while the nth stored four-point figure may still be shown. A member that
        ' fails the narrowing clears it, and the compaction that follows drops the figure.
        Dim keep(36) As Integer
        ' cand(bin, n) lists the group members that fall in a separation bin relative to the
        ' current anchor, and cnt(bin) says how many there are. The first index reaches 8 for the
        ' nine-point pass.
        Dim cand(8, 18) As Integer
        Dim amcA, okA6, okA17, okA16, okA12, okA10, okA11, okA9, okA15 As Boolean
        ' fig2Count, fig3Count and fig8Count count the multi-point figures stored in pl(2), pl(3)
        ' and pl(8). fig8Count lives through a whole pass, so later passes can test their triples
        ' against pl(8). lSaved keeps l across the narrowing steps.
        Dim i1, i2, i3, i4, i5, i6, i7, i8, fig2Count, fig3Count, fig8Count, lSaved As Integer
        ' cnt serves as the per-bin counts in the ring passes and as a list of extra points to
        ' append to fig in passes 1 and 5.
        Dim cnt(18) As Integer

        ' Point 6 may take part for chart A unless wysCer is off, the year check fails, or the ir1
        ' test hits. The year check applies only when none of these holds: lw = "%", lw = "k", or
        ' typ > 2 with nieradixB one of the three listed strings. It fails for yy1 below -1 or at
        ' 2500 and above. And binds tighter than Or, so the last part reads (lw = "%" Or typ > 2
        ' And nieradixB = "Projekt") And ir1 = 1 And ip1 < 12. Example: typ = 1, lw neither "%"
        ' nor "k", and yy1 = 3000 give False.
        okA6 = Not (Not wysCer Or Not (lw = "%" Or lw = "k" Or typ > 2 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili")) And (yy1 < -1 Or yy1 >= 2500) Or (lw = "%" Or typ > 2 And nieradixB = "Projekt") And ir1 = 1 And ip1 < 12)
        ' This has the same shape as okA6 but uses wysEri. Here the ir1 = 1 test removes point 12
        ' whatever ip1 is, so ip1 = 11 under that test keeps point 11 but loses both 6 and 12.
        okA12 = Not (Not wysEri Or Not (lw = "%" Or lw = "k" Or typ > 2 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili")) And (yy1 < -1 Or yy1 >= 2500) Or (lw = "%" Or typ > 2 And nieradixB = "Projekt") And ir1 = 1)
        ' Point 11 has no switch of its own. Its year window is narrower, 1800 to 2499, so yy1 =
        ' 1700 without the lw/typ exemption excludes it, and its ir1 test uses ip1 < 11.
        okA11 = Not (Not (lw = "%" Or lw = "k" Or typ > 2 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili")) And (yy1 < 1800 Or yy1 >= 2500) Or (lw = "%" Or typ > 2 And nieradixB = "Projekt") And ir1 = 1 And ip1 < 11)
        ' Points 10 and 9 are lost only through the ir1 = 1 test, with ip1 below 10 and below 9
        ' respectively. Example: under that test ip1 = 9 drops point 10 but keeps point 9.
        okA10 = Not ((lw = "%" Or typ > 2 And nieradixB = "Projekt") And ir1 = 1 And ip1 < 10)
        okA9 = Not ((lw = "%" Or typ > 2 And nieradixB = "Projekt") And ir1 = 1 And ip1 < 9)
        ' Point 17 needs both wysChi and figChi. It is always out when lw = "%" or typ > 2 with
        ' nieradixB = "Projekt". The year window of -1 to 2499 applies when lw is not "k", or when
        ' typ > 2 and nieradixB is neither "Kontakt" nor "Wektor chwili".
        okA17 = Not (Not wysChi Or (lw = "%" Or typ > 2 And nieradixB = "Projekt") Or Not figChi Or (lw <> "k" Or typ > 2 And nieradixB <> "Kontakt" And nieradixB <> "Wektor chwili") And (yy1 < -1 Or yy1 >= 2500))
        ' Point 16 needs wysCzK and figCzK and falls under the same "%"/"Projekt" exclusion as
        ' point 17. It has no year check.
        okA16 = Not (Not wysCzK Or (lw = "%" Or typ > 2 And nieradixB = "Projekt") Or Not figCzK)
        ' okA15 gates points 15 and 18 together in every filter below. It needs figWez and fails
        ' in the "%"/"Projekt" case.
        okA15 = Not (lw = "%" Or typ > 2 And nieradixB = "Projekt" Or Not figWez)
        ' Points 13 and 14 take part for chart A only when figAMC is set and bezdom1 is not "t".
        ' bezdom1 = "t" also removes point 2 in the filters.
        amcA = Not (bezdom1 = "t" Or Not figAMC)
        ' Chart B's rules use nieradixA, yy2, ir2, ip2 and bezdom2 in place of the lw/typ tests.
        ' The year check is lifted whenever nieradixA is "Projekt", "Kontakt" or "Wektor chwili".
        If typ > 1 Then
            ' The ir2 tests here apply whenever nieradixA = "Projekt", with the same ip2
            ' thresholds that chart A uses: 12 for point 6, any value for point 12, 11, 10 and 9
            ' for the others.
            okB6 = Not (Not wysCer Or nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500) Or nieradixA = "Projekt" And ir2 = 1 And ip2 < 12)
            okB12 = Not (Not wysEri Or nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500) Or nieradixA = "Projekt" And ir2 = 1)
            okB11 = Not (nieradixA <> "Projekt" And nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < 1800 Or yy2 >= 2500) Or nieradixA = "Projekt" And ir2 = 1 And ip2 < 11)
            okB10 = Not (nieradixA = "Projekt" And ir2 = 1 And ip2 < 10)
            okB9 = Not (nieradixA = "Projekt" And ir2 = 1 And ip2 < 9)
            ' Unlike okA17, nieradixA = "Projekt" removes point 17 outright. The year check is
            ' skipped only for "Kontakt" or "Wektor chwili".
            okB17 = Not (Not wysChi Or nieradixA = "Projekt" Or Not figChi Or nieradixA <> "Kontakt" And nieradixA <> "Wektor chwili" And (yy2 < -1 Or yy2 >= 2500))
            okB16 = Not (Not wysCzK Or nieradixA = "Projekt" Or Not figCzK)
            okB15 = Not (nieradixA = "Projekt" Or Not figWez)
            ' amcB mirrors amcA, using bezdom2, which also removes point 2 from the partner side.
            amcB = Not (bezdom2 = "t" Or Not figAMC)
        End If
        ' The counters start at 0 on every call. l1 is the running number of figures passed to
        ' figkolko across all passes. l0 starts at 0 so that the jump1 test in pass 1 sees only
        ' values this routine set.
        li = 0 : l0 = 0 : l1 = 0
        AktForm = 1
        ' The column is 34 by default. When orient And Not drukuj is True, which is -1 as a
        ' number, 34 - 43 * -1 moves it to 77.
        hName("Arial") : hSize(9.0#) : hlocate(1, 34 - 43 * (orient And Not drukuj))
        wstawLogo(graph) : hprint("F I G U R Y   P L A N E T A R N E", graph)
        ' podglowka runs after the cursor is set back to 1, 1, so it draws from the top corner
        ' below the logo and title.
        hlocate(1, 1) : podglowka(graph)
        ' k is set to 153 before ZerowaniePlanet runs, and pairs are then appended after whatever
        ' k is when that call returns. Every later pass calls ZerowaniePlanet in the same way
        ' before loading its own pairs.
        k = 153 : ZerowaniePlanet()
        ' Pair loading: p runs over chart A's points and q over the partner side. A pair is stored
        ' when both ends pass their chart's filter and av(q, p) holds this pass's code, which is 1
        ' here.
        For p As Byte = 1 To 18
            ' Point 2 is skipped when bezdom1 = "t", and points 13 and 14 when amcA is False.
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                ' p is dropped when its own flag is off, with 15 and 18 sharing okA15. Points 1,
                ' 3, 4, 5, 7 and 8 are never filtered out.
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    ' (typ = 1) is -1 when True, so for a single chart q starts at p + 1 and each
                    ' unordered pair is taken once; for example p = 5 gives q from 6. For typ > 1
                    ' the term is 0, so q runs from 1 to 18 and every A point is paired with every
                    ' B point.
                    For q As Short = 1 - p * (typ = 1) To 18
                        ' With typ = 1 both ends come from chart A, so q is checked against the A
                        ' flags. With typ > 1 the following lines apply chart B's flags instead.
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        ' a(k) takes the A-side point and b(k) the partner, and k counts the
                        ' stored pairs.
                        If av(q, p) = 1 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        ' Each turn works through one group: GrupowaniePlanet is called, fig(1..l) is read as the
        ' group, the pairs it covers are removed, and the group is tested. The loop exits once one
        ' pair or none remains.
        Do
            ' An empty odkryj ends the whole routine at once. No later pass runs and the summary
            ' is not printed.
            If odkryj = "" Then Exit Sub
            ' At least two pairs must remain before a group is built.
            If k <= 1 Then Exit Do
            ' fi(18) becomes fi(15) moved six steps round 1..12; the comparison is -1 when True.
            ' fi(15) = 9 gives 9 + 6 - 12 = 3, and fi(15) = 4 gives 10. It is set before
            ' GrupowaniePlanet on every turn, and point 18 is weighed by it in the sum2 count.
            fi(18) = fi(15) + 6 + 12 * (fi(15) > 6) : GrupowaniePlanet()
            ' In this pass a pair is dropped when either end lies in the group, so points used
            ' here never reach a later group in the same pass. The other passes drop a pair only
            ' when both of its ends are in the group.
            For q As Short = 1 To l
                For r As Short = 1 To k
                    If fig(q) = a(r) Or fig(q) = b(r) Then a(r) = 0 : b(r) = 0
                Next r
            Next q
            ' a and b are compacted in place, keeping their order, and k becomes the number of
            ' pairs left. In the shown code this compaction is what lowers k toward the exit test.
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' The twelve bins are cleared before weighing. Later in this turn mark also holds
            ' clique members.
            For r As Byte = 1 To 12 : mark(r) = 0 : sum2(r) = 0 : Next r
            ' Only groups of three or more points are tested.
            If l > 2 Then
                For q As Short = 1 To l
                    For r As Short = 1 To 12
                        ' Each point adds 1 + 0.5 * True = 0.5 if it is point 1, 3 or 4, and 1
                        ' otherwise. Example: four points sharing da = 5, two of them point 3,
                        ' give 1 + 1 + 0.5 + 0.5 = 3.
                        If da(fig(q)) = r Then mark(r) = mark(r) + 1 + 0.5 * (fig(q) = 1 Or fig(q) = 3 Or fig(q) = 4) : Exit For
                    Next r
                Next q
                ' num becomes the weight of the heaviest da bin.
                num = 0
                For r As Byte = 1 To 12
                    If mark(r) > num Then num = mark(r)
                Next r
                For q As Short = 1 To l
                    For r As Short = 1 To 12
                        ' The same weighting is done by fi. Point 18 counts in the bin given by
                        ' the fi(18) set above.
                        If fi(fig(q)) = r Then sum2(r) = sum2(r) + 1 + 0.5 * (fig(q) = 1 Or fig(q) = 3 Or fig(q) = 4) : Exit For
                    Next r
                Next q
                num2 = 0
                For r As Byte = 1 To 12
                    If sum2(r) > num2 Then num2 = sum2(r)
                Next r
                l0 = 0
                ' Any bin heavier than 2 makes the group qualify at once. Three ordinary points
                ' give 3, and two plus point 1, 3 or 4 give 2.5.
                If num > 2 Or num2 > 2 Then
                    l0 = 1
                Else
                    ' Otherwise the code looks for a set in which every pair has av = 1. Each pair
                    ' (i1, i2) with av = 1 seeds mark(1..2). Every other member then joins, in fig
                    ' order, if it has av = 1 to all members gathered so far.
                    For i1 = 1 To l
                        For i2 = i1 + 1 To l
                            num2 = 0
                            If av(fig(i1), fig(i2)) = 1 Then
                                mark(1) = fig(i1) : mark(2) = fig(i2) : num = 2
                                For i3 = 1 To l
                                    If i3 <> i1 And i3 <> i2 Then
                                        For i4 = 1 To CInt(num)
                                            ' Leaving early means the candidate fails against some
                                            ' member. A completed For leaves i4 at num + 1, which
                                            ' the next line tests.
                                            If av(CInt(mark(i4)), fig(i3)) <> 1 Then Exit For
                                        Next i4
                                        ' mark stores point numbers as Doubles, and CInt turns
                                        ' them back into indexes for av.
                                        If i4 = num + 1 Then mark(i4) = fig(i3) : num += 1
                                    End If
                                Next i3
                                ' Each turn of this loop overwrites num2, so it ends as num, less
                                ' 0.5 only when the last collected member is point 3 or 4.
                                ' Example: a set of three whose last member is point 4 gives 2.5,
                                ' which is below the threshold of 3.
                                For i4 = 1 To CInt(num)
                                    num2 = num + 0.5 * (mark(i4) = 3 Or mark(i4) = 4)
                                Next i4
                                ' GoTo jump1 leaves both pair loops at the first set that
                                ' qualifies.
                                If num2 >= 3 Then l0 = 1 : GoTo jump1
                            End If
                        Next i2
                    Next i1
                End If
jump1:
                ' A qualifying group is drawn as l0 = 1, or as l0 = 2 when extra points are
                ' attached to it.
                If l0 = 1 Then
                    j = 0
                    ' This collects every point p, under the partner chart's filter, that has av =
                    ' 7 to some group member. cnt(1..j) lists them, and Exit For keeps each p from
                    ' being added twice.
                    For p As Byte = 1 To 18
                        If typ = 1 And (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then Continue For
                        If typ > 1 And (Not amcB And (p = 13 Or p = 14) Or bezdom2 = "t" And p = 2) Then Continue For
                        If typ = 1 And (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then Continue For
                        If typ > 1 And (p = 6 And Not okB6 Or p = 9 And Not okB9 Or p = 10 And Not okB10 Or p = 11 And Not okB11 Or p = 12 And Not okB12 Or (p = 13 Or p = 14) And Not amcB Or (p = 15 Or p = 18) And Not okB15 Or p = 16 And Not okB16 Or p = 17 And Not okB17) Then Continue For
                        For i1 = 1 To l
                            If av(p, fig(i1)) = 7 Then j += 1 : cnt(j) = p : Exit For
                        Next i1
                    Next p
                    ' The extra points are appended to fig after the group members, and cnt is
                    ' zeroed as it is copied. l grows by j, so figkolko sees the group and the
                    ' extras together.
                    If j > 0 Then
                        ' In both branches one figure is added to l1.
                        l0 = 2 : l1 += 1
                        For i1 = l + 1 To l + j
                            fig(i1) = cnt(i1 - l) : cnt(i1 - l) = 0
                        Next i1
                        l += j
                        ' odkryj is tested right after figkolko, so an empty value stops the
                        ' routine before the next group is built.
                        figkolko(graph) : If odkryj = "" Then Exit Sub
                    Else
                        l0 = 1 : l1 += 1
                        figkolko(graph) : If odkryj = "" Then Exit Sub
                    End If
                End If
            End If
        Loop

        ' Pass 2 loads pairs with av = 3 and looks for rings of six points.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Short = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 3 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' A ring of six points has six links, so at least six pairs must remain.
            If k <= 5 Then Exit Do
            ' l2 counts the rings found in this group and indexes pl(4, 1..6, l2).
            GrupowaniePlanet() : l2 = 0
            For q As Short = 1 To l
                ' The bin counts and candidate lists are cleared for each anchor q. Lists fill
                ' from index 1 and are read only up to cnt, so clearing columns 1..9 is enough for
                ' these bins.
                For i1 = 1 To 5
                    cnt(i1) = 0
                    For r As Byte = 1 To 9
                        cand(i1, r) = 0
                    Next r
                Next i1
                For r As Short = q + 1 To l
                    ' This is the separation of a later member from the anchor, wrapped into 0 up
                    ' to 360. Int floors, so a raw value of -100 gives -100 - 360 * -1 = 260.
                    num = s(fig(r)) - s(fig(q))
                    num -= 360 * Int(num / 360)
                    ' The bins are open bands within 10 of 60, 120, 180, 240 and 300, so a member
                    ' falls into at most one of them. Example: 125 goes to bin 2 and 95 to none.
                    If num > 50 And num < 70 Then
                        cnt(1) += 1 : cand(1, cnt(1)) = fig(r)
                    ElseIf num > 110 And num < 130 Then
                        cnt(2) += 1 : cand(2, cnt(2)) = fig(r)
                    ElseIf num > 170 And num < 190 Then
                        cnt(3) += 1 : cand(3, cnt(3)) = fig(r)
                    ElseIf num > 230 And num < 250 Then
                        cnt(4) += 1 : cand(4, cnt(4)) = fig(r)
                    ElseIf num > 290 And num < 310 Then
                        cnt(5) += 1 : cand(5, cnt(5)) = fig(r)
                    End If
                Next r
                ' A completed For leaves i1 = 6, which means every bin has at least one member. An
                ' early exit leaves a smaller i1, and the anchor is skipped.
                For i1 = 1 To 5
                    If cnt(i1) = 0 Then Exit For
                Next i1
                If i1 = 6 Then
                    ' Every choice of one member per bin is tried. The choice is kept when all six
                    ' av = 3 links close the ring q, bin 1, bin 2, bin 3, bin 4, bin 5, q. Only
                    ' members after q in fig are binned, so a ring is found from its first member
                    ' in fig order.
                    For i1 = 1 To cnt(1)
                        For i2 = 1 To cnt(2)
                            For i3 = 1 To cnt(3)
                                For i4 = 1 To cnt(4)
                                    For i5 = 1 To cnt(5)
                                        If av(fig(q), cand(1, i1)) = 3 And av(cand(1, i1), cand(2, i2)) = 3 And av(cand(2, i2), cand(3, i3)) = 3 And av(cand(3, i3), cand(4, i4)) = 3 And av(cand(4, i4), cand(5, i5)) = 3 And av(cand(5, i5), fig(q)) = 3 Then
                                            l2 += 1
                                            pl(4, 1, l2) = fig(q) : pl(4, 2, l2) = cand(1, i1) : pl(4, 3, l2) = cand(2, i2)
                                            pl(4, 4, l2) = cand(3, i3) : pl(4, 5, l2) = cand(4, i4) : pl(4, 6, l2) = cand(5, i5)
                                        End If
                                    Next i5
                                Next i4
                            Next i3
                        Next i2
                    Next i1
                End If
            Next q
            ' Here a pair is dropped only when both ends are in the group. Pairs with one end
            ' outside the group stay pending for the next turn.
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' Rings are drawn only when the group had more than five points and at least one ring
            ' was stored.
            If l > 5 And l2 > 0 Then
                ' lf is set to the ring count and ls to 6, the number of points per ring. l0 = 4
                ' identifies this pass's figures at the figkolko calls.
                l0 = 4 : lf = CByte(l2) : ls = 6
                ' Nothing in this loop body changes lf. The loop ends only when the calls it makes
                ' bring lf to 0, and each turn adds one to l1.
                Do
                    IleFigur()
                    l1 += 1
                    figkolko(graph)
                    If odkryj = "" Then Exit Sub
                Loop Until lf = 0
            End If
        Loop

        ' Pass 3 loads av = 3 pairs and looks for four-point chains that av = 7 closes.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Short = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 3 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' At least four pairs must remain, one for each link in the chain.
            If k <= 3 Then Exit Do
            GrupowaniePlanet() : l2 = 0
            For q As Short = 1 To l
                For i1 = 1 To 3
                    cnt(i1) = 0
                    For r As Byte = 1 To 18
                        cand(i1, r) = 0
                    Next r
                Next i1
                For r As Short = q + 1 To l
                    num = s(fig(r)) - s(fig(q))
                    num -= 360 * Int(num / 360)
                    ' The bins are open bands within 10 of 60, 120 and 180.
                    If num > 50 And num < 70 Then
                        cnt(1) += 1 : cand(1, cnt(1)) = fig(r)
                    ElseIf num > 110 And num < 130 Then
                        cnt(2) += 1 : cand(2, cnt(2)) = fig(r)
                    ElseIf num > 170 And num < 190 Then
                        cnt(3) += 1 : cand(3, cnt(3)) = fig(r)
                    End If
                Next r
                For i1 = 1 To 3
                    If cnt(i1) = 0 Then Exit For
                Next i1
                ' i1 = 4 after the check means all three bins are filled.
                If i1 = 4 Then
                    For i1 = 1 To cnt(1)
                        For i2 = 1 To cnt(2)
                            For i3 = 1 To cnt(3)
                                ' The chain needs three av = 3 steps from q through bins 1, 2 and
                                ' 3, then av = 7 from the bin-3 member back to q. Example: members
                                ' at 58, 121 and 183 from q, linked that way, are stored as q, c1,
                                ' c2, c3.
                                If av(fig(q), cand(1, i1)) = 3 And av(cand(1, i1), cand(2, i2)) = 3 And av(cand(2, i2), cand(3, i3)) = 3 And av(cand(3, i3), fig(q)) = 7 Then
                                    l2 += 1
                                    pl(2, 1, l2) = fig(q) : pl(2, 2, l2) = cand(1, i1) : pl(2, 3, l2) = cand(2, i2) : pl(2, 4, l2) = cand(3, i3)
                                End If
                            Next i3
                        Next i2
                    Next i1
                End If
            Next q
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' These figures are drawn as l0 = 5, four points each, when the group had more than
            ' three members.
            If l > 3 And l2 > 0 Then
                l0 = 5 : lf = CByte(l2) : ls = 4
                Do
                    IleFigur()
                    l1 += 1
                    figkolko(graph)
                    If odkryj = "" Then Exit Sub
                Loop Until lf = 0
            End If
        Loop

        ' Pass 4 uses av = 4 pairs and builds triples and, where two triples share a base,
        ' four-point figures.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Short = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 4 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' Narrowing: members that cannot sit in the required pattern are removed, so the
            ' searches below skip them.
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' And binds tighter than Or, so the test reads (i1 <> r And q-r =
                                ' 4 And q-i1 = 4 And r-i1 = 7) Or (q-i1 = 7 And r-i1 = 4). Either
                                ' alternative keeps q.
                                If i1 <> r And av(fig(q), fig(r)) = 4 And (av(fig(q), fig(i1)) = 4 And av(fig(r), fig(i1)) = 7) Or av(fig(q), fig(i1)) = 7 And av(fig(r), fig(i1)) = 4 Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                ' fig is compacted to the marked members in order, and l shrinks to match. Entries
                ' of fig beyond the new l are left as they were.
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                ' A triple has q and r at av = 7 and i1 at av = 4 to both, and l2 counts triples
                ' into pl(1). fig2Count counts four-point figures into pl(2).
                l2 = 0 : fig2Count = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 7 And av(fig(q), fig(i1)) = 4 And av(fig(r), fig(i1)) = 4 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                ' A fourth point i2, after i1 in fig, that is av = 7 from i1 and
                                ' av = 4 to both q and r forms a four-point figure on the same
                                ' base.
                                If l > 3 Then
                                    For i2 = i1 + 1 To l
                                        If av(fig(i1), fig(i2)) = 7 And av(fig(q), fig(i2)) = 4 And av(fig(r), fig(i2)) = 4 Then
                                            fig2Count += 1
                                            pl(2, 1, fig2Count) = fig(q) : pl(2, 2, fig2Count) = fig(r) : pl(2, 3, fig2Count) = fig(i1) : pl(2, 4, fig2Count) = fig(i2)
                                        End If
                                    Next i2
                                End If
                            End If
                        Next i1
                    Next r
                Next q
                ' The four-point figures are drawn first, as l0 = 6, four points each.
                If fig2Count > 0 Then
                    l0 = 6 : lf = CByte(fig2Count) : ls = 4
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                        ' With ufp off, the stored triples are pruned after each four-point
                        ' figure. A triple whose three points all appear in fig(1..l), as fig
                        ' stands after figkolko, gets mark 0 and is removed, and l2 shrinks to
                        ' match.
                        If Not ufp Then
                            For q As Short = 1 To l2
                                mark(q) = 1
                                j = 0
                                ' j counts the members of fig that match one of the triple's three
                                ' points. Exit For stops at the first match, so each member counts
                                ' at most once.
                                For i1 = 1 To l
                                    For i2 = 1 To 3
                                        If pl(1, i2, q) = fig(i1) Then j += 1 : Exit For
                                    Next i2
                                Next i1
                                If j = 3 Then mark(q) = 0
                            Next q
                            ' pl(1) is compacted in order. Here mark is indexed by triple, not by
                            ' member.
                            j = 0
                            For q As Short = 1 To l2
                                If mark(q) <> 0 Then
                                    j += 1
                                    For i1 = 1 To 3
                                        pl(1, i1, j) = pl(1, i1, q)
                                    Next i1
                                End If
                            Next q
                            l2 = j
                        End If
                    Loop Until lf = 0
                End If
                ' Any remaining triples are drawn next, as l0 = 7, three points each.
                If l2 > 0 Then
                    l0 = 7 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 5 uses av = 6 pairs, and its triples can take extra points.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 6 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' By precedence the test reads (i1 <> r And q-r = 6 And q-i1 = 6
                                ' And r-i1 = 3) Or (q-i1 = 3 And r-i1 = 6).
                                If i1 <> r And av(fig(q), fig(r)) = 6 And (av(fig(q), fig(i1)) = 6 And av(fig(r), fig(i1)) = 3) Or av(fig(q), fig(i1)) = 3 And av(fig(r), fig(i1)) = 6 Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            ' A triple has q and r at av = 3 and i1 at av = 6 to both, stored in
                            ' pl(1).
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 3 And av(fig(q), fig(i1)) = 6 And av(fig(r), fig(i1)) = 6 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                            End If
                        Next i1
                    Next r
                Next q
                ' lf and ls are set before the loop, but l0 is chosen inside it for each figure.
                If l2 > 0 Then
                    lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        j = 0
                        ' Every point 1..18 is checked here, with no chart filter. A point p is
                        ' collected when it has av = 7 to some member that is the apex of a
                        ' triple, meaning av = 6 to two members i2 and i3 that are av = 3 apart.
                        For p As Byte = 1 To 18
                            For i1 = 1 To l
                                If av(p, fig(i1)) = 7 Then
                                    For i2 = 1 To l
                                        For i3 = 1 To l
                                            If av(fig(i1), fig(i2)) = 6 And av(fig(i1), fig(i3)) = 6 And av(fig(i2), fig(i3)) = 3 Then
                                                ' The scan compares p with cnt(j), the entry added
                                                ' last. If they differ the loop completes with i4 =
                                                ' j + 1, and p is appended.
                                                For i4 = 1 To j
                                                    If cnt(j) = p Then Exit For
                                                Next i4
                                                If i4 = j + 1 Then j += 1 : cnt(j) = p
                                            End If
                                        Next i3
                                    Next i2
                                End If
                            Next i1
                        Next p
                        ' With extra points the figure is l0 = 9, and the points are appended to
                        ' fig. Because l grows, later turns of this loop see the added points.
                        ' Without extra points the figure is l0 = 8.
                        If j > 0 Then
                            l0 = 9
                            For i1 = l + 1 To l + j
                                fig(i1) = cnt(i1 - l) : cnt(i1 - l) = 0
                            Next i1
                            l += j
                        Else
                            l0 = 8
                        End If
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 6 uses pairs with av = 3 or 5. It builds triples and two kinds of four-point
        ' figures, and it fills pl(8), which passes 7 and 8 read.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 3 Or av(q, p) = 5 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        ' fig8Count is reset once per pass, not per group, so pl(8) gathers four-point figures
        ' from every group in this pass.
        fig8Count = 0
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                ' mark(1..18) is cleared first, because the narrowing only ever sets entries to 1.
                For r As Byte = 1 To 18
                    mark(r) = 0
                Next r
                For q As Short = 1 To l
                    For r As Short = 1 To l
                        If r <> q Then
                            For i1 = 1 To l
                                ' q is kept when some i1 forms a triple with r in one of two ways.
                                ' Either q-r = 3, with i1 at 5 to one end and 7 to the other, or
                                ' q-r = 5 with q-i1 = 7 and r-i1 = 3.
                                If i1 <> r And (av(fig(q), fig(r)) = 3 And (av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 7 Or av(fig(r), fig(i1)) = 5 And av(fig(q), fig(i1)) = 7) Or av(fig(q), fig(r)) = 5 And av(fig(q), fig(i1)) = 7 And av(fig(r), fig(i1)) = 3) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
                ' lSaved records the narrowed size before the four-point searches.
                lSaved = l
            End If
            If l > 2 Then
                ' These counters restart for each group: l2 for triples in pl(1), fig2Count for
                ' pl(2) figures and fig3Count for pl(3) figures.
                l2 = 0 : fig2Count = 0 : fig3Count = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        ' Every figure in this pass is built on a base q, r with av = 7.
                        If av(fig(q), fig(r)) = 7 Then
                            For i1 = 1 To l
                                ' i1 has av 3 to one base point and 5 to the other. By precedence
                                ' only the first alternative carries the i1 <> q And i1 <> r
                                ' tests.
                                If i1 <> q And i1 <> r And av(fig(q), fig(i1)) = 3 And av(fig(r), fig(i1)) = 5 Or av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 3 Then
                                    l2 += 1
                                    pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                    ' A fourth point i2 extends the triple in one of two ways,
                                    ' chosen by its link to i1.
                                    For i2 = 1 To l
                                        If i2 <> q And i2 <> r And i2 <> i1 Then
                                            If av(fig(i1), fig(i2)) = 5 Then
                                                ' With i1 and i2 at av = 5, q must reach both with
                                                ' the same code, 3 or 5, and so must r. Such a
                                                ' figure is stored twice, in pl(2) for drawing and
                                                ' in pl(8) for the containment tests in passes 7 and
                                                ' 8.
                                                If (av(fig(q), fig(i1)) = 3 And av(fig(q), fig(i2)) = 3 Or av(fig(q), fig(i1)) = 5 And av(fig(q), fig(i2)) = 5) And (av(fig(r), fig(i1)) = 3 And av(fig(r), fig(i2)) = 3 Or av(fig(r), fig(i1)) = 5 And av(fig(r), fig(i2)) = 5) Then
                                                    fig2Count += 1 : fig8Count += 1
                                                    pl(2, 1, fig2Count) = fig(q) : pl(2, 2, fig2Count) = fig(r) : pl(2, 3, fig2Count) = fig(i1) : pl(2, 4, fig2Count) = fig(i2)
                                                    pl(8, 1, fig8Count) = fig(q) : pl(8, 2, fig8Count) = fig(r) : pl(8, 3, fig8Count) = fig(i1) : pl(8, 4, fig8Count) = fig(i2)
                                                End If
                                            ElseIf av(fig(i1), fig(i2)) = 7 Then
                                                ' With i1 and i2 at av = 7, i2 also needs av 3 to
                                                ' one base point and 5 to the other. The figure goes
                                                ' to pl(3).
                                                If av(fig(q), fig(i2)) = 3 And av(fig(r), fig(i2)) = 5 Or av(fig(q), fig(i2)) = 5 And av(fig(r), fig(i2)) = 3 Then
                                                    fig3Count += 1
                                                    pl(3, 1, fig3Count) = fig(q) : pl(3, 2, fig3Count) = fig(r) : pl(3, 3, fig3Count) = fig(i1) : pl(3, 4, fig3Count) = fig(i2)
                                                End If
                                            End If
                                        End If
                                    Next i2
                                End If
                            Next i1
                        End If
                    Next r
                Next q
                ' lSaved is taken again so that l can be restored after the first narrowing
                ' rewrites fig.
                lSaved = l
                If l > 3 And fig2Count > 0 Then
                    ' A member is marked when some r, i1 and i2 give q-r = 3, or q-i1 = 5, or q-i2
                    ' = 7; any one of these links is enough.
                    For q As Short = 1 To l
                        mark(q) = 0
                        For r As Short = 1 To l
                            If q <> r Then
                                For i1 = 1 To l
                                    If i1 <> q And i1 <> r Then
                                        For i2 = 1 To l
                                            If i2 <> i1 And (av(fig(q), fig(r)) = 3 Or av(fig(q), fig(i1)) = 5 Or av(fig(q), fig(i2)) = 7) Then mark(q) = 1 : Exit For
                                        Next i2
                                    End If
                                Next i1
                            End If
                        Next r
                    Next q
                    j = 0
                    ' keep starts at 1 for every pl(2) figure. Each unmarked member clears keep
                    ' for every figure that contains it.
                    For q As Short = 1 To fig2Count
                        keep(q) = 1
                    Next q
                    For q As Short = 1 To l
                        If mark(q) <> 0 Then
                            j += 1 : fig(j) = fig(q)
                        Else
                            For i1 = 1 To fig2Count
                                For i2 = 1 To 4
                                    If pl(2, i2, i1) = fig(q) Then keep(i1) = 0 : Exit For
                                Next i2
                            Next i1
                        End If
                    Next q
                    ' left2 is the number of marked members, and it decides below whether the
                    ' pl(2) figures are drawn.
                    left2 = j
                    j = 0
                    ' The kept pl(2) figures move down in order, and fig2Count becomes their
                    ' number.
                    For q As Short = 1 To fig2Count
                        If keep(q) <> 0 Then
                            j += 1
                            For i1 = 1 To 4
                                pl(2, i1, j) = pl(2, i1, q)
                            Next i1
                        End If
                    Next q
                    fig2Count = j
                End If
                ' l returns to its pre-narrowing size. fig(1..left2) now holds the marked members,
                ' and the rest up to lSaved keeps its earlier entries.
                l = lSaved
                If l > 3 And fig3Count > 0 Then
                    For q As Short = 1 To l
                        mark(q) = 0
                        For r As Short = 1 To l
                            If q <> r Then
                                For i1 = 1 To l
                                    If i1 <> q And i1 <> r Then
                                        For i2 = 1 To l
                                            ' For pl(3) figures all three links are needed at
                                            ' once: q-r = 3, q-i1 = 5 and q-i2 = 7.
                                            If i2 <> i1 And av(fig(q), fig(r)) = 3 And av(fig(q), fig(i1)) = 5 And av(fig(q), fig(i2)) = 7 Then mark(q) = 1 : Exit For
                                        Next i2
                                    End If
                                Next i1
                            End If
                        Next r
                    Next q
                    j = 0
                    For q As Short = 1 To fig3Count
                        keep(q) = 1
                    Next q
                    For q As Short = 1 To l
                        If mark(q) <> 0 Then
                            j += 1 : fig(j) = fig(q)
                        Else
                            For i1 = 1 To fig3Count
                                For i2 = 1 To 4
                                    If pl(3, i2, i1) = fig(q) Then keep(i1) = 0 : Exit For
                                Next i2
                            Next i1
                        End If
                    Next q
                    ' left3 is the number of members marked by the stricter test, and it gates the
                    ' l0 = 13 figures.
                    left3 = j
                    j = 0
                    For q As Short = 1 To fig3Count
                        If keep(q) <> 0 Then
                            j += 1
                            For i1 = 1 To 4
                                pl(3, i1, j) = pl(3, i1, q)
                            Next i1
                        End If
                    Next q
                    fig3Count = j
                End If
                ' The pl(2) figures are drawn as l0 = 12 only when more than three members
                ' survived and at least two figures remain.
                If left2 > 3 And fig2Count > 1 Then
                    l0 = 12 : lf = CByte(fig2Count) : ls = 4
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                        ' After each l0 = 12 figure, the triples are pruned in the same way as in
                        ' pass 4.
                        If Not ufp Then
                            For q As Short = 1 To l2
                                mark(q) = 1
                                j = 0
                                For i1 = 1 To l
                                    For i2 = 1 To 3
                                        If pl(1, i2, q) = fig(i1) Then j += 1 : Exit For
                                    Next i2
                                Next i1
                                If j = 3 Then mark(q) = 0
                            Next q
                            j = 0
                            For q As Short = 1 To l2
                                If mark(q) <> 0 Then
                                    j += 1
                                    For i1 = 1 To 3
                                        pl(1, i1, j) = pl(1, i1, q)
                                    Next i1
                                End If
                            Next q
                            l2 = j
                        End If
                    Loop Until lf = 0
                End If
                ' The pl(3) figures are drawn as l0 = 13 when more than three members survived and
                ' at least one figure remains.
                If left3 > 3 And fig3Count > 0 Then
                    l0 = 13 : lf = CByte(fig3Count) : ls = 4
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                        If Not ufp Then
                            For q As Short = 1 To l2
                                mark(q) = 1
                                j = 0
                                For i1 = 1 To l
                                    For i2 = 1 To 3
                                        If pl(1, i2, q) = fig(i1) Then j += 1 : Exit For
                                    Next i2
                                Next i1
                                If j = 3 Then mark(q) = 0
                            Next q
                            j = 0
                            For q As Short = 1 To l2
                                If mark(q) <> 0 Then
                                    j += 1
                                    For i1 = 1 To 3
                                        pl(1, i1, j) = pl(1, i1, q)
                                    Next i1
                                End If
                            Next q
                            l2 = j
                        End If
                    Loop Until lf = 0
                End If
                ' The remaining triples are drawn last, as l0 = 11, three points each.
                If l > 2 And l2 > 0 Then
                    l0 = 11 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 7 uses av = 5 pairs. Its triples have av = 5 on all three links.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 5 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' A closed triple needs three links, so at least three pairs must remain.
            If k <= 2 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' q is kept if it has two partners at av = 5 that are themselves
                                ' av = 5 apart.
                                If i1 <> r And av(fig(q), fig(r)) = 5 And av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 5 Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        ' The indexes run q < r < i1, so each triple is stored once.
                        For i1 = r + 1 To l
                            If av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 5 And av(fig(q), fig(r)) = 5 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                ' With ufp off, a triple whose three points all lie in one pl(8)
                                ' figure from pass 6 is withdrawn. l2 steps back, and the next
                                ' triple found overwrites its slot in pl(1). Example: figure (4,
                                ' 7, 9, 12) and triple (4, 9, 12) give i4 = 3.
                                If Not ufp Then
                                    For i2 = 1 To fig8Count
                                        i4 = 0
                                        For i3 = 1 To 4
                                            If pl(8, i3, i2) = fig(q) Or pl(8, i3, i2) = fig(r) Or pl(8, i3, i2) = fig(i1) Then i4 += 1
                                        Next i3
                                        If i4 = 3 Then l2 -= 1 : Exit For
                                    Next i2
                                End If
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The surviving triples are drawn as l0 = 3.
                    l0 = 3 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 8 uses av = 3 pairs. Its triples have the base q, r at av = 5 and i1 at av = 3 to
        ' both.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 3 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' By precedence the test reads (i1 <> r And q-r = 3 And q-i1 = 3
                                ' And r-i1 = 5) Or (q-i1 = 5 And r-i1 = 3).
                                If i1 <> r And av(fig(q), fig(r)) = 3 And (av(fig(q), fig(i1)) = 3 And av(fig(r), fig(i1)) = 5) Or av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 3 Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 5 And av(fig(q), fig(i1)) = 3 And av(fig(r), fig(i1)) = 3 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                ' This is the same containment test as in pass 7. pl(8) and
                                ' fig8Count still hold pass 6's four-point figures here.
                                If Not ufp Then
                                    For i2 = 1 To fig8Count
                                        i4 = 0
                                        For i3 = 1 To 4
                                            If pl(8, i3, i2) = fig(q) Or pl(8, i3, i2) = fig(r) Or pl(8, i3, i2) = fig(i1) Then i4 += 1
                                        Next i3
                                        If i4 = 3 Then l2 -= 1 : Exit For
                                    Next i2
                                End If
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The surviving triples are drawn as l0 = 10.
                    l0 = 10 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 9 uses pairs with av 4 or 5. Its triples have the base at av = 6 and i1 at 4 to one
        ' end and 5 to the other.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 4 Or av(q, p) = 5 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                ' mark(1..18) is cleared before narrowing, as in pass 6.
                For r As Byte = 1 To 18
                    mark(r) = 0
                Next r
                For q As Short = 1 To l
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' q is kept when q-r = 4 with i1 at 5 and 6 to the two ends, in
                                ' either order, or when q-r = 5 with q-i1 = 6 and r-i1 = 4.
                                If i1 <> r And (av(fig(q), fig(r)) = 4 And (av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 6 Or av(fig(r), fig(i1)) = 5 And av(fig(q), fig(i1)) = 6) Or av(fig(q), fig(r)) = 5 And av(fig(q), fig(i1)) = 6 And av(fig(r), fig(i1)) = 4) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        If av(fig(q), fig(r)) = 6 Then
                            For i1 = 1 To l
                                ' By precedence the i1 <> q and i1 <> r tests apply only to the
                                ' first alternative.
                                If i1 <> q And i1 <> r And av(fig(q), fig(i1)) = 4 And av(fig(r), fig(i1)) = 5 Or av(fig(q), fig(i1)) = 5 And av(fig(r), fig(i1)) = 4 Then
                                    l2 += 1
                                    pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                End If
                            Next i1
                        End If
                    Next r
                Next q
                If l2 > 0 Then
                    ' The triples are drawn as l0 = 14, three points each.
                    l0 = 14 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 10 uses av = 15 pairs. Its triples have the base at av = 4 and i1 at av = 15 to
        ' both.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 15 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' q is kept when it has two partners, each at av 15 or 4. The
                                ' partners' link to each other is not tested at this stage.
                                If i1 <> r And (av(fig(q), fig(r)) = 15 Or av(fig(q), fig(r)) = 4) And (av(fig(q), fig(i1)) = 15 Or av(fig(q), fig(i1)) = 4) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 4 And av(fig(q), fig(i1)) = 15 And av(fig(r), fig(i1)) = 15 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The triples are drawn as l0 = 15.
                    l0 = 15 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 11 uses av = 9 pairs and looks for five-point rings. It also records them in pl(8)
        ' for passes 12 and 13.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 9 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        ' fig8Count restarts here, so from now on pl(8) holds this pass's five-point figures
        ' instead of pass 6's four-point ones.
        fig8Count = 0
        Do
            If odkryj = "" Then Exit Sub
            ' A ring of five has five links, so at least five pairs must remain.
            If k <= 4 Then Exit Do
            GrupowaniePlanet() : l2 = 0
            For q As Short = 1 To l
                For i1 = 1 To 4
                    cnt(i1) = 0
                    For r As Byte = 1 To 18
                        cand(i1, r) = 0
                    Next r
                Next i1
                For r As Short = q + 1 To l
                    num = s(fig(r)) - s(fig(q))
                    num -= 360 * Int(num / 360)
                    ' The bins are narrow open bands within 2 of 72, 144, 216 and 288, each a
                    ' fifth of 360 apart. Example: 143.5 goes to bin 2 and 141 to none.
                    If num > 70 And num < 74 Then
                        cnt(1) += 1 : cand(1, cnt(1)) = fig(r)
                    ElseIf num > 142 And num < 146 Then
                        cnt(2) += 1 : cand(2, cnt(2)) = fig(r)
                    ElseIf num > 214 And num < 218 Then
                        cnt(3) += 1 : cand(3, cnt(3)) = fig(r)
                    ElseIf num > 286 And num < 290 Then
                        cnt(4) += 1 : cand(4, cnt(4)) = fig(r)
                    End If
                Next r
                For i1 = 1 To 4
                    If cnt(i1) = 0 Then Exit For
                Next i1
                ' i1 = 5 after the check means all four bins are filled.
                If i1 = 5 Then
                    For i1 = 1 To cnt(1)
                        For i2 = 1 To cnt(2)
                            For i3 = 1 To cnt(3)
                                For i4 = 1 To cnt(4)
                                    ' The ring q, bin 1, bin 2, bin 3, bin 4, q must have av = 9
                                    ' on each of its five links.
                                    If av(fig(q), cand(1, i1)) = 9 And av(cand(1, i1), cand(2, i2)) = 9 And av(cand(2, i2), cand(3, i3)) = 9 And av(cand(3, i3), cand(4, i4)) = 9 And av(cand(4, i4), fig(q)) = 9 Then
                                        ' In addition, each pair two steps apart round the ring
                                        ' must have av = 11, and several pairs are tested in both
                                        ' directions.
                                        If av(fig(q), cand(2, i2)) = 11 And av(fig(q), cand(3, i3)) = 11 And av(cand(1, i1), cand(3, i3)) = 11 And av(cand(1, i1), cand(4, i4)) = 11 And av(cand(2, i2), cand(4, i4)) = 11 And av(cand(2, i2), fig(q)) = 11 And av(cand(3, i3), fig(q)) = 11 And av(cand(3, i3), cand(1, i1)) = 11 And av(cand(4, i4), cand(1, i1)) = 11 And av(cand(4, i4), cand(2, i2)) = 11 Then
                                            l2 += 1 : fig8Count += 1
                                            pl(3, 1, l2) = fig(q) : pl(3, 2, l2) = cand(1, i1) : pl(3, 3, l2) = cand(2, i2) : pl(3, 4, l2) = cand(3, i3) : pl(3, 5, l2) = cand(4, i4)
                                            pl(8, 1, fig8Count) = fig(q) : pl(8, 2, fig8Count) = cand(1, i1) : pl(8, 3, fig8Count) = cand(2, i2) : pl(8, 4, fig8Count) = cand(3, i3) : pl(8, 5, fig8Count) = cand(4, i4)
                                        End If
                                    End If
                                Next i4
                            Next i3
                        Next i2
                    Next i1
                End If
            Next q
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' The rings are drawn as l0 = 22, five points each, when the group had more than four
            ' members.
            If l > 4 And l2 > 0 Then
                l0 = 22 : lf = CByte(l2) : ls = 5
                Do
                    IleFigur()
                    l1 += 1
                    figkolko(graph)
                    If odkryj = "" Then Exit Sub
                Loop Until lf = 0
            End If
        Loop

        ' Pass 12 uses av = 11 pairs. Its triples have the base at av = 9 and i1 at av = 11 to
        ' both.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 11 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' q is kept when it has two partners, each at av 11 or 9.
                                If i1 <> r And (av(fig(q), fig(r)) = 11 Or av(fig(q), fig(r)) = 9) And (av(fig(q), fig(i1)) = 11 Or av(fig(q), fig(i1)) = 9) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 9 And av(fig(q), fig(i1)) = 11 And av(fig(r), fig(i1)) = 11 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                ' With ufp off, a triple whose three points all lie in one
                                ' five-point figure from pass 11 is withdrawn. All five slots of
                                ' each pl(8) entry are checked.
                                If Not ufp Then
                                    For i2 = 1 To fig8Count
                                        i4 = 0
                                        For i3 = 1 To 5
                                            If pl(8, i3, i2) = fig(q) Or pl(8, i3, i2) = fig(r) Or pl(8, i3, i2) = fig(i1) Then i4 += 1
                                        Next i3
                                        If i4 = 3 Then l2 -= 1 : Exit For
                                    Next i2
                                End If
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The surviving triples are drawn as l0 = 16.
                    l0 = 16 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 13 mirrors pass 12: av = 9 pairs, with the base at av = 11 and i1 at av = 9 to
        ' both.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 9 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                If i1 <> r And (av(fig(q), fig(r)) = 9 Or av(fig(q), fig(r)) = 11) And (av(fig(q), fig(i1)) = 9 Or av(fig(q), fig(i1)) = 11) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 11 And av(fig(q), fig(i1)) = 9 And av(fig(r), fig(i1)) = 9 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                                ' This is the same containment test against pass 11's five-point
                                ' figures.
                                If Not ufp Then
                                    For i2 = 1 To fig8Count
                                        i4 = 0
                                        For i3 = 1 To 5
                                            If pl(8, i3, i2) = fig(q) Or pl(8, i3, i2) = fig(r) Or pl(8, i3, i2) = fig(i1) Then i4 += 1
                                        Next i3
                                        If i4 = 3 Then l2 -= 1 : Exit For
                                    Next i2
                                End If
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The surviving triples are drawn as l0 = 17.
                    l0 = 17 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 14 uses av = 8 pairs. Its triples have the base at av = 9 and i1 at av = 8 to both,
        ' and no ufp test is made.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 8 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' q is kept when it has two partners, each at av 8 or 9.
                                If i1 <> r And (av(fig(q), fig(r)) = 8 Or av(fig(q), fig(r)) = 9) And (av(fig(q), fig(i1)) = 8 Or av(fig(q), fig(i1)) = 9) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 9 And av(fig(q), fig(i1)) = 8 And av(fig(r), fig(i1)) = 8 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The triples are drawn as l0 = 18.
                    l0 = 18 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        ' Code 14 and code 16 pairs feed the four-point l0 = 19 figures.
                        If av(q, p) = 14 Or av(q, p) = 16 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' At least three pairs must remain for this pass.
            If k <= 2 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' Narrowing needs more than three members. q stays when it has a partner at av = 14
            ' and another member at 16 or 18.
            If l > 3 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                If i1 <> r And i1 <> q And av(fig(q), fig(r)) = 14 And (av(fig(q), fig(i1)) = 16 Or av(fig(q), fig(i1)) = 18) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            ' The search needs at least four members after narrowing.
            If l > 3 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        ' The four points are linked as follows: q to r at av = 18, q to i1 at
                        ' av = 14, r to i2 at av = 14, and i1 to i2 at av = 16.
                        If av(fig(q), fig(r)) = 18 Then
                            For i1 = 1 To l
                                If i1 <> q And i1 <> r Then
                                    For i2 = 1 To l
                                        If i2 <> i1 And av(fig(q), fig(i1)) = 14 And av(fig(r), fig(i2)) = 14 And av(fig(i1), fig(i2)) = 16 Then
                                            l2 += 1
                                            pl(2, 1, l2) = fig(q) : pl(2, 2, l2) = fig(r) : pl(2, 3, l2) = fig(i1) : pl(2, 4, l2) = fig(i2)
                                        End If
                                    Next i2
                                End If
                            Next i1
                        End If
                    Next r
                Next q
                If l2 > 0 Then
                    ' ls = 4 because each figure in pl(2) holds four points.
                    l0 = 19 : lf = CByte(l2) : ls = 4
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        ' Code 14 pairs feed the l0 = 20 figures: q and r at av = 17, and i1
                        ' at av = 14 to both.
                        If av(q, p) = 14 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' At least two pairs must remain.
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                ' q is kept when it has two partners, each at av 14 or 17.
                                If i1 <> r And (av(fig(q), fig(r)) = 14 Or av(fig(q), fig(r)) = 17) And (av(fig(q), fig(i1)) = 14 Or av(fig(q), fig(i1)) = 17) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 17 And av(fig(q), fig(i1)) = 14 And av(fig(r), fig(i1)) = 14 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The triples are drawn as l0 = 20.
                    l0 = 20 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        ' Code 17 pairs feed the l0 = 21 figures: q and r at av = 14, and i1
                        ' at av = 16 to both.
                        If av(q, p) = 17 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' At least two pairs must remain.
            If k <= 1 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' The narrowing runs only when l2 equals 1. l2 is reset only further down, so at this
            ' point it still holds the count from the previous turn, or from pass 16 on the first
            ' turn.
            If l > 2 And l2 = 1 Then
                For q As Short = 1 To l
                    mark(q) = 0
                    For r As Short = 1 To l
                        If q <> r Then
                            For i1 = 1 To l
                                If i1 <> r And (av(fig(q), fig(r)) = 16 Or av(fig(q), fig(r)) = 14) And (av(fig(q), fig(i1)) = 16 Or av(fig(q), fig(i1)) = 14) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
            End If
            If l > 2 Then
                l2 = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        For i1 = 1 To l
                            If i1 <> q And i1 <> r And av(fig(q), fig(r)) = 14 And av(fig(q), fig(i1)) = 16 And av(fig(r), fig(i1)) = 16 Then
                                l2 += 1
                                pl(1, 1, l2) = fig(q) : pl(1, 2, l2) = fig(r) : pl(1, 3, l2) = fig(i1)
                            End If
                        Next i1
                    Next r
                Next q
                If l2 > 0 Then
                    ' The triples are drawn as l0 = 21.
                    l0 = 21 : lf = CByte(l2) : ls = 3
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' Pass 18 uses av = 14 pairs and looks for rings of nine points.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 14 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' A ring of nine has nine links, so more than eight pairs must remain.
            If k <= 8 Then Exit Do
            GrupowaniePlanet() : l2 = 0
            For q As Short = 1 To l
                For i1 = 1 To 8
                    cnt(i1) = 0
                    For r As Byte = 1 To 18
                        cand(i1, r) = 0
                    Next r
                Next i1
                For r As Short = q + 1 To l
                    num = s(fig(r)) - s(fig(q))
                    num -= 360 * Int(num / 360)
                    ' The bins are open bands within 2 of each multiple of 40 from 40 to 320, a
                    ' ninth of 360 apart.
                    If num > 38 And num < 42 Then
                        cnt(1) += 1 : cand(1, cnt(1)) = fig(r)
                    ElseIf num > 78 And num < 82 Then
                        cnt(2) += 1 : cand(2, cnt(2)) = fig(r)
                    ElseIf num > 118 And num < 122 Then
                        cnt(3) += 1 : cand(3, cnt(3)) = fig(r)
                    ElseIf num > 158 And num < 162 Then
                        cnt(4) += 1 : cand(4, cnt(4)) = fig(r)
                    ElseIf num > 198 And num < 202 Then
                        cnt(5) += 1 : cand(5, cnt(5)) = fig(r)
                    ElseIf num > 238 And num < 242 Then
                        cnt(6) += 1 : cand(6, cnt(6)) = fig(r)
                    ElseIf num > 278 And num < 282 Then
                        cnt(7) += 1 : cand(7, cnt(7)) = fig(r)
                    ElseIf num > 318 And num < 322 Then
                        cnt(8) += 1 : cand(8, cnt(8)) = fig(r)
                    End If
                Next r
                For i1 = 1 To 8
                    If cnt(i1) = 0 Then Exit For
                Next i1
                ' i1 = 9 after the check means all eight bins are filled.
                If i1 = 9 Then
                    For i1 = 1 To cnt(1)
                        For i2 = 1 To cnt(2)
                            For i3 = 1 To cnt(3)
                                For i4 = 1 To cnt(4)
                                    For i5 = 1 To cnt(5)
                                        For i6 = 1 To cnt(6)
                                            For i7 = 1 To cnt(7)
                                                For i8 = 1 To cnt(8)
                                                    ' The eight nested loops try every choice of one
                                                    ' member per bin. The choice is kept when all nine
                                                    ' ring links, q through bins 1 to 8 and back to q,
                                                    ' have av = 14.
                                                    If av(fig(q), cand(1, i1)) = 14 And av(cand(1, i1), cand(2, i2)) = 14 And av(cand(2, i2), cand(3, i3)) = 14 And av(cand(3, i3), cand(4, i4)) = 14 And av(cand(4, i4), cand(5, i5)) = 14 And av(cand(5, i5), cand(6, i6)) = 14 And av(cand(6, i6), cand(7, i7)) = 14 And av(cand(7, i7), cand(8, i8)) = 14 And av(cand(8, i8), fig(q)) = 14 Then
                                                        l2 += 1
                                                        pl(7, 1, l2) = fig(q) : pl(7, 2, l2) = cand(1, i1) : pl(7, 3, l2) = cand(2, i2)
                                                        pl(7, 4, l2) = cand(3, i3) : pl(7, 5, l2) = cand(4, i4) : pl(7, 6, l2) = cand(5, i5)
                                                        pl(7, 7, l2) = cand(6, i6) : pl(7, 8, l2) = cand(7, i7) : pl(7, 9, l2) = cand(8, i8)
                                                    End If
                                                Next i8
                                            Next i7
                                        Next i6
                                    Next i5
                                Next i4
                            Next i3
                        Next i2
                    Next i1
                End If
            Next q
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            ' The rings are drawn as l0 = 23, nine points each, when the group had more than eight
            ' members.
            If l > 8 And l2 > 0 Then
                l0 = 23 : lf = CByte(l2) : ls = 9
                Do
                    IleFigur()
                    l1 += 1
                    figkolko(graph)
                    If odkryj = "" Then Exit Sub
                Loop Until lf = 0
            End If
        Loop

        ' Pass 19 uses pairs with av 13 or 15 and builds four-point figures on an av = 7 base.
        ZerowaniePlanet()
        For p As Byte = 1 To 18
            If Not (Not amcA And (p = 13 Or p = 14) Or bezdom1 = "t" And p = 2) Then
                If Not (p = 6 And Not okA6 Or p = 9 And Not okA9 Or p = 10 And Not okA10 Or p = 11 And Not okA11 Or p = 12 And Not okA12 Or (p = 13 Or p = 14) And Not amcA Or (p = 15 Or p = 18) And Not okA15 Or p = 16 And Not okA16 Or p = 17 And Not okA17) Then
                    For q As Byte = 1 - p * (typ = 1) To 18
                        If typ = 1 And (Not amcA And (q = 13 Or q = 14) Or bezdom1 = "t" And q = 2) Then Continue For
                        If typ > 1 And (Not amcB And (q = 13 Or q = 14) Or bezdom2 = "t" And q = 2) Then Continue For
                        If typ = 1 And (q = 6 And Not okA6 Or q = 9 And Not okA9 Or q = 10 And Not okA10 Or q = 11 And Not okA11 Or q = 12 And Not okA12 Or (q = 13 Or q = 14) And Not amcA Or (q = 15 Or q = 18) And Not okA15 Or q = 16 And Not okA16 Or q = 17 And Not okA17) Then Continue For
                        If typ > 1 And (q = 6 And Not okB6 Or q = 9 And Not okB9 Or q = 10 And Not okB10 Or q = 11 And Not okB11 Or q = 12 And Not okB12 Or (q = 13 Or q = 14) And Not amcB Or (q = 15 Or q = 18) And Not okB15 Or q = 16 And Not okB16 Or q = 17 And Not okB17) Then Continue For
                        If av(q, p) = 13 Or av(q, p) = 15 Then k += 1 : a(k) = p : b(k) = q
                    Next q
                End If
            End If
        Next p
        Do
            If odkryj = "" Then Exit Sub
            ' At least four pairs must remain.
            If k <= 3 Then Exit Do
            GrupowaniePlanet()
            For q As Short = 1 To k
                For r As Short = 1 To l
                    If fig(r) = a(q) Then
                        For i1 = 1 To l
                            If fig(i1) = b(q) Then a(q) = 0 : b(q) = 0
                        Next i1
                    End If
                Next r
            Next q
            j = 0
            For q As Short = 1 To k
                If a(q) <> 0 Then j += 1 : a(j) = a(q) : b(j) = b(q)
            Next q
            k = j
            If l > 2 Then
                For r As Byte = 1 To 18
                    mark(r) = 0
                Next r
                For q As Short = 1 To l
                    For r As Short = 1 To l
                        If r <> q Then
                            For i1 = 1 To l
                                ' q is kept when q-r = 13 with i1 at 15 and 7 to the two ends, or
                                ' when q-r = 15 with q-i1 = 7 and r-i1 = 13.
                                If i1 <> r And (av(fig(q), fig(r)) = 13 And (av(fig(q), fig(i1)) = 15 And av(fig(r), fig(i1)) = 7 Or av(fig(r), fig(i1)) = 15 And av(fig(q), fig(i1)) = 7) Or av(fig(q), fig(r)) = 15 And av(fig(q), fig(i1)) = 7 And av(fig(r), fig(i1)) = 13) Then mark(q) = 1 : Exit For
                            Next i1
                        End If
                    Next r
                Next q
                j = 0
                For q As Short = 1 To l
                    If mark(q) <> 0 Then j += 1 : fig(j) = fig(q)
                Next q
                l = j
                lSaved = l
            End If
            If l > 2 Then
                fig3Count = 0
                For q As Short = 1 To l
                    For r As Short = q + 1 To l
                        ' Each figure starts from a base q, r at av = 7.
                        If av(fig(q), fig(r)) = 7 Then
                            For i1 = 1 To l
                                ' i1 has 13 to one base point and 15 to the other. By precedence
                                ' only the first alternative carries the distinctness tests.
                                If i1 <> q And i1 <> r And av(fig(q), fig(i1)) = 13 And av(fig(r), fig(i1)) = 15 Or av(fig(q), fig(i1)) = 15 And av(fig(r), fig(i1)) = 13 Then
                                    For i2 = 1 To l
                                        If i2 <> q And i2 <> r And i2 <> i1 Then
                                            ' i2 must be av = 7 from i1 and also reach the base
                                            ' points at 13 and 15, in either order.
                                            If av(fig(i1), fig(i2)) = 7 Then
                                                If av(fig(q), fig(i2)) = 13 And av(fig(r), fig(i2)) = 15 Or av(fig(q), fig(i2)) = 15 And av(fig(r), fig(i2)) = 13 Then
                                                    fig3Count += 1
                                                    pl(2, 1, fig3Count) = fig(q) : pl(2, 2, fig3Count) = fig(r) : pl(2, 3, fig3Count) = fig(i1) : pl(2, 4, fig3Count) = fig(i2)
                                                End If
                                            End If
                                        End If
                                    Next i2
                                End If
                            Next i1
                        End If
                    Next r
                Next q
                ' lSaved = l followed by l = lSaved leaves l unchanged.
                lSaved = l
                l = lSaved
                If l > 3 And fig3Count > 0 Then
                    For q As Short = 1 To l
                        mark(q) = 0
                        For r As Short = 1 To l
                            If q <> r Then
                                For i1 = 1 To l
                                    If i1 <> q And i1 <> r Then
                                        For i2 = 1 To l
                                            ' Marking needs q-r = 13, q-i1 = 15 and q-i2 = 7 at
                                            ' once.
                                            If i2 <> i1 And av(fig(q), fig(r)) = 13 And av(fig(q), fig(i1)) = 15 And av(fig(q), fig(i2)) = 7 Then mark(q) = 1 : Exit For
                                        Next i2
                                    End If
                                Next i1
                            End If
                        Next r
                    Next q
                    ' fig is compacted to the marked members. Each unmarked member clears keep for
                    ' every pl(2) figure that contains it.
                    j = 0
                    For q As Short = 1 To l
                        If mark(q) <> 0 Then
                            j += 1 : fig(j) = fig(q)
                        Else
                            For i1 = 1 To fig3Count
                                For i2 = 1 To 4
                                    If pl(2, i2, i1) = fig(q) Then keep(i1) = 0 : Exit For
                                Next i2
                            Next i1
                        End If
                    Next q
                    left3 = j
                    j = 0
                    ' The kept figures move down in pl(2), and their count is stored in fig2Count.
                    For q As Short = 1 To fig3Count
                        If keep(q) <> 0 Then
                            j += 1
                            For i1 = 1 To 4
                                pl(2, i1, j) = pl(2, i1, q)
                            Next i1
                        End If
                    Next q
                    fig2Count = j
                End If
                ' These figures are drawn as l0 = 24, four points each, when more than three
                ' members survived.
                If left3 > 3 And fig3Count > 0 Then
                    l0 = 24 : lf = CByte(fig3Count) : ls = 4
                    Do
                        IleFigur()
                        l1 += 1
                        figkolko(graph)
                        If odkryj = "" Then Exit Sub
                    Loop Until lf = 0
                End If
            End If
        Loop

        ' ij keeps the count from this run, and l1 becomes the overall number by adding 12 per li.
        ' Example: li = 1 with 5 figures gives 17. li is 0 from the top unless a called routine
        ' changed it.
        ij = l1 : l1 = 12 * li + l1
        ' With no figures at all, a single word is printed in place of a count.
        If l1 = 0 Then
            ' The column is 44, moved to 130 when orient And Not drukuj is True.
            hName("Arial") : hlocate(4, 44 - 86 * (orient And Not drukuj)) : hprint("B r a k ", graph)
        Else
            hName("Arial") : AktForm = 1
            ' The column moves one to the left when the count has two digits or li > 0, because
            ' the comparison is -1 when True. It moves 86 to the right under orient And Not
            ' drukuj.
            hlocate(1, 75 + (l1 > 9 Or li > 0) - 86 * (orient And Not drukuj))
            ' One of three wordings is chosen from the count. Exactly 1 takes the first. A last
            ' digit of 2, 3 or 4 with a tens digit other than 1 takes the second, as for 2, 23 or
            ' 104. Everything else takes the third: 12 has last digit 2 but tens digit 1, so it
            ' falls there, as do 5 and 111.
            If l1 = 1 Then
                hprint(Str(l1) & " figura planetarna", graph)
            ElseIf (l1 - 10 * Int(l1 / 10) = 2 Or l1 - 10 * Int(l1 / 10) = 3 Or l1 - 10 * Int(l1 / 10) = 4) And Int(l1 / 10) - 10 * Int(l1 / 100) <> 1 Then
                hprint(Str(l1) & " figury planetarne", graph)
            Else
                hprint(Str(l1) & " figur planetarnych", graph)
            End If
            ' Beyond twelve figures a second line shows a range of figure numbers. With gFlag = 2
            ' and l1 = 30 it reads 13 - 24. Otherwise the range starts at 12 * li + 1, and a
            ' single number is shown when that equals l1.
            If l1 > 12 Then
                hlocate(3.5, 79 - 86 * (orient And Not drukuj))
                If l1 > 12 * gFlag Then
                    hprint("figury " & (12 * gFlag - 11).ToString & " - " & (12 * gFlag).ToString, graph)
                ElseIf 12 * li + 1 = l1 Then
                    hprint("figura " & l1.ToString, graph)
                Else
                    hprint("figury " & (12 * li + 1).ToString & " - " & l1.ToString, graph)
                End If
            End If
        End If
        ' grubosc is set to 1 only when the routine runs to the end; every early return on an
        ' empty odkryj skips it.
        grubosc = 1
    End Sub
End Module
