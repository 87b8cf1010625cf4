' Draws the planetary dispositor graph chart. Each body is linked to the body that rules it, the
' links are split into connected components, and each component is laid out in rows and columns.
' The result is drawn with arrows, circles for self-ruled bodies and elliptical arcs for ruling
' cycles. One pass per chart does the whole job in order: it resolves double rulers, decides which
' bodies take part and builds ruler lists, then places bodies level by level, detects a cycle and
' picks a fixed layout for it, spreads the remaining bodies and draws. Much of the state lives in
' module-level arrays and scalars that helpers such as SprawdzRecepcje, SprawdzHoryzont,
' SprawdzMiejsce and the cykl routines read and set, so the order of calls matters. The shared ds
' table and the iDruk(9) mode are changed during the run and restored at its end, and gFlag is set
' back to 1.
Partial Module Proced

''' <summary>
''' Lays out and draws one chart per pass of p1 onto graph, printing that chart's header before its
''' first component. u, korzen, filo and the module arrays a, b, c and wla are indexed by body
''' number 1 to 12. h and gr index components, of which there are at most 12 minus the number of
''' left-out bodies.
''' </summary>
Sub dyspozytorzy(ByVal graph As System.Drawing.Graphics)
'Plot planet dispositors graph chart
    Dim sasiad As Integer
    ' maxVer first holds the lowest row used by the cycle layout. When subjects hung inside a
    ' cycle are respread, it is reused as the row step; because it is a Short, that step is
    ' rounded.
    Dim maxVer As Short
    ' gb0 and gc0 are the horizontal and vertical semi-axes of a cycle's ellipse in drawing units.
    ' krokY is the row height 82/(rows + 1), and the value kept is the one from the last component
    ' laid out.
    Dim gc0, gb0, krokY As Single
    Dim srodY As Double
    ' street counts the bodies left out of the chart, so every loop that places bodies aims at 12
    ' - street of them.
    Dim street As Integer
    ' korzen(i) holds the body reached by following rulers up from body i in a component without a
    ' cycle. ileKorzen counts the bodies under each such root. korzenie keeps the first two
    ' distinct roots, with the larger group first.
    Dim korzen(12) As Integer
    Dim korzenie(2) As Integer
    Dim ileKorzen(12) As Integer
    Dim dh() As String
    ' wynik keeps both rows of ds so that the second entries cleared below can be put back when
    ' the routine ends.
    Dim wynik(2, 12) As Integer
    ' For each component, entry k is a string of two-character codes: the first code is a ruler
    ' and the remaining codes are the bodies it rules.
    Dim ggwynik(,) As String
    ' pary(h) holds four-character records, each the code of a body followed by the code of its
    ' ruler ("00" for a left-out body). pary(h + 1) is filled with the bodies still unplaced after
    ' component h, which is why there are 13 slots.
    Dim pary() As String
    Dim ggy(2) As Integer
    Dim bm As Single
    ' filo is filled only when gFlag = 2. In that mode it is compared with the ruler entries in
    ' place of da or fi.
    Dim filo(12) As Integer
    ' Row h, entry k is set to h once list k of that component has contributed a placed body; the
    ' first list gets it from its seed.
    Dim ggogr(12, 12) As Integer
    Dim sumaSzer As Single
    ' liczbaPla(p1, h) counts the bodies placed into component h on this pass. The tree placement
    ' loop runs until k1 equals it.
    Dim liczbaPla(2, 12) As Integer
    Dim o, p As Byte
    Dim alfa As Double
    Dim tutormin As Integer
    Dim ileGal(12) As Integer
    ' u(i) counts the bodies placed one level below body i as its subjects. The spreading code
    ' uses it as the number of children to centre under a parent, and as the divisor when a parent
    ' is put at their mean position.
    Dim u(12) As Integer
    Dim lewo As Single
    ' ggp0 and ggq0 first hold, per layout row, the leftmost and rightmost column in use. While
    ' drawing, they are reused per body as -1 or 0 flags that shift the start of arrows leaving
    ' cycle members. ggf0 is each component's leftmost column.
    Dim ggp0(), ggf0() As Single
    Dim c2 As Single
    Dim grafy2, grafy As String
    Dim a3, a4 As Integer
    ' abcZap and szerZap keep each component's start row and width, so that the last retry can
    ' return to them after the other rows were tried.
    Dim abcZap(12) As Integer
    ' bbc(h) ends as the component's row count, and 2 * bbc is the budget of layout retries.
    Dim bbc(12) As Byte
    Dim poziomy(,) As String
    ' Per component: uwaga lists subjects hanging directly from a cycle member and uwaga1 lists
    ' bodies further away. dowiesz holds the cycle positions those deeper chains reach, grafy1 one
    ' subject-count digit per cycle member, and grafyDow one depth digit per reached position.
    Dim uwaga(), dowiesz(), uwaga1(), grafy1(), grafyDow() As String
    Dim ggmin() As Short
    Dim prawo As Single
    Dim ggq0() As Single
    Dim wysCHI, lokCER, wysSED, wysLIL, lokERI As Boolean
    ' startX is each component's left offset in width units and szerZap its width, so components
    ' sit side by side across the chart.
    Dim startX() As Single
    Dim ddde, mm As Double
    Dim szerZap() As Single
    Dim abc(12) As Byte
    Dim num(12) As Integer
    Dim i, i1, i2, i3, ii, j1, ia, ib As Byte
    Dim pz As Integer
    Dim pz1, gr, h As Short
    Dim p1 As Integer
    Dim xx8, katAlf, yy8, katOmg, katSt, gwid1, gwid2 As Double

    ReDim ggp0(12)
    ReDim ggf0(12)
    ReDim ggmin(12)
    ReDim ggq0(12)
    ReDim startX(12)
    ReDim szerZap(12)
    ' wspy holds the vertical layout coordinate per component and body, derived from the row
    ' number when levels are renumbered.
    Dim wspy(12, 12) As Double
    ReDim dh(12)
    ReDim ggwynik(12, 12)
    ReDim pary(13)
    ' Row strings of codes, per component and level. Placement starts at level 12 and may move up
    ' or down from there, so 24 columns are needed. Columns 13 to 24 of Ver double as depth
    ' counters once a cycle is found.
    ReDim poziomy(12, 24)
    ReDim uwaga(12)
    ReDim dowiesz(12)
    ReDim uwaga1(12)
    ReDim grafy1(12)
    ReDim grafyDow(12)

    grafy2 = ""
    grafy = ""

    For ii = 1 To 12
        wynik(1, ii) = ds(1, ii)
        wynik(2, ii) = ds(2, ii)
    Next ii

    ' Resolves values shared between two bodies' ruler entries. When a value occurs as the first
    ' entry of one body and the second entry of another, the second entry is cleared, so the value
    ' stays only as a first ruler. For example, ds(1, 3) = 5 and ds(2, 7) = 5 leave ds(2, 7) = 0.
    ' The message, shown once per dyspinfo, says that the first ruler is chosen.
    For ii = 1 To 12
        For j1 = 1 To 12
            If (ds(1, ii) = ds(2, j1) And ds(1, ii) > 0) Or (ds(2, ii) = ds(1, j1) And ds(2, ii) > 0) Then
                If Not dyspinfo Then
                    MsgBox("Przy wykreślaniu grafów, gdy znakiem lub domem włada więcej jak jeden władca wybrany zostaje władca pierwszy.", MsgBoxStyle.Exclamation, "Graf dyspozytorów planetarnych")
                    dyspinfo = True
                End If
                ' The first branch tests ii's first entry and wins when both tests match. The
                ' loops keep running on the updated table, so later comparisons already see the
                ' zero.
                If ds(1, ii) = ds(2, j1) And ds(1, ii) > 0 Then
                    ds(2, j1) = 0
                ElseIf ds(1, j1) = ds(2, ii) And ds(1, j1) > 0 Then
                    ds(2, ii) = 0
                End If
            End If
        Next j1
    Next ii

    ' When lw is "%" and ir1 is nonzero, each flag needs ip1 above its own threshold. For example,
    ' ip1 = 10 leaves wysCHI and wysLIL False and wysSED and lokERI True.
    ' Ceres (6) and Eris (12) without a position (1000) are left out as hidden ones are.
    lokCER = (lw <> "%" Or ir1 = 0) And s1(12) < 1000
    wysCHI = (lw <> "%" Or ir1 = 0 Or ip1 > 11) And s1(6) < 1000
    wysLIL = lw <> "%" Or ir1 = 0 Or ip1 > 10
    wysSED = lw <> "%" Or ir1 = 0 Or ip1 > 9
    lokERI = lw <> "%" Or ir1 = 0 Or ip1 > 8

    ' iDruk12 keeps the requested rulership mode. The changes made just below can then be undone,
    ' and WczytajWladztwo run again, when the routine ends.
    iDruk12 = iDruk(9)

    ' Falls back to mode 0 when any of wysLIL, wysSED or lokERI is off. It also does so when lw is
    ' neither "%" nor "k" and yy1 lies outside -1 up to just below 2500. Otherwise mode 2, and
    ' mode 3, drop to mode 1 when a body they need is not shown; mode 3 does so only where dekCer
    ' or dekEri asks for that body.
    If iDruk(9) > 0 And ((lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) Or Not wysLIL Or Not wysSED Or Not lokERI) Then
        iDruk(9) = 0
    ElseIf (iDruk(9) = 2 And (Not wysCHI Or Not lokCER)) _
    Or (iDruk(9) = 3 And (dekCer And Not wysCHI Or dekEri And Not lokCER)) Then
        iDruk(9) = 1
    End If

    ' Each bracket is a Boolean, stored as -1 for True, so subtracting it adds 1. The five terms
    ' cover bodies 11, 6, 12, 10 and 9, in the same order as the exclusion test used throughout
    ' the routine. With only wysSED off, street is 1 and 11 bodies are expected.
    street = -(lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
      - (Not wysCer Or Not wysCHI Or lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) _
      - (Not wysEri Or Not lokCER Or lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) _
      - (Not wysSED) - (Not lokERI)

    ' The rulership data is loaded again only when the mode really changed, and once more after
    ' the mode is restored at the end.
    If iDruk12 <> iDruk(9) Then
        WczytajWladztwo()
    End If

    ' The upper bound is 2 plus a Boolean. With bezdom1 = "t" or gFlag = 2 it is 2 - 1 = 1, so
    ' only one chart is drawn. Otherwise p1 takes the values 1 and 2, and the headers below label
    ' these charts as by signs and by houses.
    For p1 = 1 To 2 + (bezdom1 = "t" Or gFlag = 2)

        ' Per-pass state: sumaSzer accumulates component widths, and li counts the bodies placed
        ' across all components of this pass.
        sumaSzer = 0

        ggy(p1) = 0
        li = 0
        k1 = 0
        kj = 0

        For i = 1 To 12
            b(i) = 0
            c(i) = 0
            wla(i) = 0
            u(i) = 0
            pary(i) = ""

            ' And binds tighter than Or, so this reads p1 = 2 Or (gFlag = 2 And the body is
            ' shown). filo is only filled when gFlag = 2, so it is computed for shown bodies only.
            ' filo(i) is the 1-based index of the 30-wide band containing xx1(fi(i)): 95 gives
            ' Int(3.17) + 1 = 4.
            If p1 = 2 Or gFlag = 2 _
              And Not (i = 9 And Not lokERI _
              Or i = 10 And Not wysSED _
              Or i = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
              Or i = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer Or Not wysCHI) _
              Or i = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri Or Not lokCER)) Then
                If gFlag = 2 Then
                    filo(i) = Int(xx1(fi(i)) / 30) + 1
                End If
            End If
        Next i

        ' Each h builds one connected component. The loop stops early once every body is placed,
        ' and lp keeps the number of components.
        For h = 1 To CByte(12 - street)
            liczbaPla(p1, h) = 0
            ileGal(h) = 0
            ilepla(h) = 0
            ilebp(h) = 0
            ilepo(h) = 0

            ' Clears the per-component tables, including the upper columns of Ver and poziomy that
            ' serve as extra levels and depth counters.
            For i1 = 1 To 12
                a(i1) = 0
                done(h, i1) = 0
                Hor(h, i1) = 0
                Ver(h, i1) = 0
                num(i1) = 0
                wspx(h, i1) = 0
                wspy(h, i1) = 0
                ggwynik(h, i1) = ""
                poziomy(h, i1) = ""
                poziomy(h, 12 + i1) = ""
                Ver(h, 12 + i1) = 0

                ' Only the first component builds its records from the rulership tables. Each
                ' later component takes pary(h) from the bodies left unplaced at the end of the
                ' previous iteration.
                If h = 1 Then
                    For i = 1 To 12
                        ' A left-out body i1 gets the ruler code "00" and the search stops, so it
                        ' never enters a ruler list below.
                        If (i1 = 9 And Not lokERI _
                          Or i1 = 10 And Not wysSED _
                          Or i1 = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
                          Or i1 = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer Or Not wysCHI) _
                          Or i1 = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri Or Not lokCER)) Then
                            pary(h) = pary(h) & Mid$(ng, 2 * i1 + 1, 2) & "00"
                            Exit For
                        ElseIf i = 9 And Not lokERI _
                          Or i = 10 And Not wysSED _
                          Or i = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
                          Or i = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer Or Not wysCHI Or iDruk(9) < 2) _
                          Or i = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri Or Not lokCER Or iDruk(9) < 2) Then

                        ElseIf gFlag = 2 _
                          And (filo(i1) = ds(1, i) Or filo(i1) = ds(2, i) _
                          And (iDruk(9) = 0 And i > 2 And i < 9 Or iDruk(9) = 1 And (i = 3 Or i = 4) Or iDruk(9) = 3 And ds(2, i) > 0)) Then
                            ' For each candidate ruler i, the body's value is compared with ds(1,
                            ' i): filo when gFlag = 2, da on pass 1 and fi on pass 2. Because And
                            ' binds tighter than Or, ds(2, i) counts only where the mode allows a
                            ' second ruler: bodies 3 to 8 in mode 0, bodies 3 and 4 in mode 1, and
                            ' any set entry in mode 3. The empty branch above skips left-out
                            ' rulers, and bodies 6 and 12 below mode 2. The loop does not stop at
                            ' a match, so a body with two rulers gets two records and wla keeps
                            ' the later one.
                            pary(h) = pary(h) & Mid$(ng, 2 * i1 + 1, 2) _
                            & Mid$(ng, 2 * i + 1, 2)
                            wla(i1) = i
                        ElseIf p1 = 1 And Not (gFlag = 2) _
                          And (da(i1) = ds(1, i) Or da(i1) = ds(2, i) _
                          And (iDruk(9) = 0 And i > 2 And i < 9 Or iDruk(9) = 1 And (i = 3 Or i = 4) Or iDruk(9) = 3 And ds(2, i) > 0)) Then
                            pary(h) = pary(h) & Mid$(ng, 2 * i1 + 1, 2) _
                             & Mid$(ng, 2 * i + 1, 2)
                            wla(i1) = i
                        ElseIf p1 = 2 And Not (gFlag = 2) _
                          And (fi(i1) = ds(1, i) Or fi(i1) = ds(2, i) _
                          And (iDruk(9) = 0 And i > 2 And i < 9 Or iDruk(9) = 1 And (i = 3 Or i = 4) Or iDruk(9) = 3 And ds(2, i) > 0)) Then
                            pary(h) = pary(h) & Mid$(ng, 2 * i1 + 1, 2) _
                             & Mid$(ng, 2 * i + 1, 2)
                            wla(i1) = i
                        End If
                    Next i
                End If
            Next i1

            ' Groups the records into ruler lists. A record whose body is not yet used starts list
            ' k with its ruler and adds the body unless it rules itself. Every other unused body
            ' with the same ruler is then pulled in. Records 0301, 0501 and 0105 (body, ruler)
            ' give lists "010305" and "0501". Records with ruler "00" are skipped, and since a()
            ' marks used bodies, a body with two records ends up in the list of its first ruler
            ' only.
            k = 0
            For i1 = 1 To Len(pary(h)) / 4
                If a(CShort(Mid(pary(h), 4 * i1 - 3, 2))) = 0 And Mid$(pary(h), 4 * i1 - 1, 2) <> "00" Then
                    k = k + 1
                    ggogr(h, k) = 0
                    ggwynik(h, k) = Mid(pary(h), 4 * i1 - 1, 2)
                    If Mid(pary(h), 4 * i1 - 3, 2) <> Mid(pary(h), 4 * i1 - 1, 2) Then ggwynik(h, k) = ggwynik(h, k) & Mid(pary(h), 4 * i1 - 3, 2)
                    a(CShort(Mid(pary(h), 4 * i1 - 3, 2))) = 1
                    For i = 1 To Len(pary(h)) / 4
                        If i1 <> i And Mid(pary(h), 4 * i - 1, 2) = Left(ggwynik(h, k), 2) And a(CShort(Mid(pary(h), 4 * i - 3, 2))) = 0 Then
                            ggwynik(h, k) = ggwynik(h, k) & Mid(pary(h), 4 * i - 3, 2)
                            a(CShort(Mid(pary(h), 4 * i - 3, 2))) = 1
                        End If
                    Next i
                End If
            Next i1

            ' Rebuilds each list without repeats of its ruler, so a self-ruled body pulled in by
            ' another record is not its own child: "030503" becomes "0305".
            For i1 = 1 To k
                wyraz = Left(ggwynik(h, i1), 2)
                For i = 2 To Len(ggwynik(h, i1)) / 2
                    If Left(wyraz, 2) <> Mid(ggwynik(h, i1), 2 * i - 1, 2) Then
                        wyraz = wyraz & Mid(ggwynik(h, i1), 2 * i - 1, 2)
                    End If
                Next i
                ggwynik(h, i1) = wyraz
            Next i1

            ' Levels start at 12 so that walking up (smaller numbers) and down (larger numbers)
            ' from the first ruler stays inside 1 to 24. a3 and a4 track the deepest and highest
            ' level reached. The first list's ruler seeds the component: c marks it placed, b
            ' records its component, and li and liczbaPla count it.
            a4 = 12
            a3 = 12
            bbc(h) = 1
            wyraz = Left(ggwynik(h, 1), 2)
            l0 = CShort(wyraz)
            Ver(h, l0) = 12
            poziomy(h, Ver(h, l0)) = poziomy(h, Ver(h, l0)) & Mid(ng, 2 * l0 + 1, 2)
            c(l0) = 1
            b(l0) = h
            li = li + 1
            ggogr(h, 1) = h
            liczbaPla(p1, h) = liczbaPla(p1, h) + 1

            ' Spreads placement through the lists by three rules, repeated up to k times so that
            ' chains crossing several lists are reached. The rules place the children of a placed
            ' ruler, the children of a placed child that rules another list, and the ruler above a
            ' placed child. The passes stop once li reaches 12 - street.
            For j1 = 1 To k
                For i = 1 To k
                    wyraz = Left(ggwynik(h, i), 2)
                    l0 = CShort(wyraz)

                    If c(l0) > 0 Then
                        For i1 = 2 To Len(ggwynik(h, i)) / 2
                            wyraz = Mid(ggwynik(h, i), 2 * i1 - 1, 2)
                            l1 = CShort(wyraz)

                            If c(l1) = 0 Then
                                ' byl, as set by SprawdzRecepcje, is the level step. With 1, the
                                ' child goes one level below its ruler, counts toward the ruler's
                                ' u and gets c = 1. With 0, it shares its ruler's level and gets c
                                ' = 2, the state later drawn as a pair of horizontal arrows.
                                SprawdzRecepcje()
                                Ver(h, l1) = Ver(h, l0) + byl
                                u(l0) = u(l0) + byl
                                poziomy(h, Ver(h, l1)) = poziomy(h, Ver(h, l1)) _
                                 & Mid(ng, 2 * l1 + 1, 2)
                                ' a3 and a4 are updated through ElseIf, so one placement widens at
                                ' most one end of the level range.
                                If Ver(h, l1) > a3 Then
                                    a3 = Ver(h, l1)
                                ElseIf Ver(h, l1) < a4 Then
                                    a4 = Ver(h, l1)
                                End If
                                c(l1) = 2 - byl
                                b(l1) = h
                                If ggogr(h, i) = 0 Then ggogr(h, i) = h
                                li = li + 1
                                liczbaPla(p1, h) = liczbaPla(p1, h) + 1
                            End If
                        Next i1
                    End If

                    ' Second rule: a placed child of list i that is the ruler of another list i2
                    ' passes placement on to that list's children, byl levels below it.
                    For i1 = 2 To Len(ggwynik(h, i)) / 2
                        wyraz = Mid(ggwynik(h, i), 2 * i1 - 1, 2)
                        l0 = CShort(wyraz)

                        If c(l0) > 0 Then
                            For i2 = 1 To k
                                If i <> i2 And wyraz = Left(ggwynik(h, i2), 2) Then
                                    For i3 = 2 To Len(ggwynik(h, i2)) / 2
                                        wyraz1 = Mid(ggwynik(h, i2), 2 * i3 - 1, 2)
                                        l1 = CShort(wyraz1)

                                        If c(l1) = 0 Then
                                            SprawdzRecepcje()
                                            Ver(h, l1) = Ver(h, l0) + byl
                                            u(l0) = u(l0) + byl
                                            poziomy(h, Ver(h, l1)) = poziomy(h, Ver(h, l1)) _
                                             & Mid(ng, 2 * l1 + 1, 2)
                                            If Ver(h, l1) > a3 Then
                                                a3 = Ver(h, l1)
                                            ElseIf Ver(h, l1) < a4 Then
                                                a4 = Ver(h, l1)
                                            End If
                                            c(l1) = 2 - byl
                                            b(l1) = h
                                            If ggogr(h, i2) = 0 Then ggogr(h, i2) = h
                                            li = li + 1
                                            liczbaPla(p1, h) = liczbaPla(p1, h) + 1
                                        End If
                                    Next i3
                                End If
                            Next i2
                        End If
                    Next i1

                    ' Third rule: when list i's ruler is placed and appears as a child in another
                    ' list, that list's ruler goes byl levels above it, and its u grows by one
                    ' regardless of byl.
                    wyraz = Left(ggwynik(h, i), 2)
                    l0 = CShort(wyraz)

                    If c(l0) > 0 Then
                        For i2 = 1 To k
                            If i <> i2 Then
                                For i1 = 2 To Len(ggwynik(h, i2)) / 2
                                    If wyraz = Mid(ggwynik(h, i2), 2 * i1 - 1, 2) Then
                                        wyraz1 = Left(ggwynik(h, i2), 2)
                                        l1 = CShort(wyraz1)

                                        If c(l1) = 0 Then
                                            SprawdzRecepcje()
                                            Ver(h, l1) = Ver(h, l0) - byl
                                            u(l1) = u(l1) + 1
                                            poziomy(h, Ver(h, l1)) = poziomy(h, Ver(h, l1)) _
                                             & Mid(ng, 2 * l1 + 1, 2)
                                            If Ver(h, l1) > a3 Then
                                                a3 = Ver(h, l1)
                                            ElseIf Ver(h, l1) < a4 Then
                                                a4 = Ver(h, l1)
                                            End If
                                            c(l1) = 2 - byl
                                            b(l1) = h
                                            If ggogr(h, i2) = 0 Then ggogr(h, i2) = h
                                            li = li + 1
                                            liczbaPla(p1, h) = liczbaPla(p1, h) + 1
                                        End If
                                    End If
                                Next i1
                            End If
                        Next i2
                    End If
                    ' Both Exit For statements end the passes once every body to be drawn is
                    ' placed. Bodies still unplaced afterwards belong to later components.
                    If li = 12 - street Then Exit For
                Next i
                If li = 12 - street Then Exit For
            Next j1

            ' lj is the number of lists. The loop stops at the first empty entry, and when all 12
            ' are filled o ends at 13, which still gives 12.
            dh(h) = ""
            For o = 1 To 12
                If ggwynik(h, o) = "" Then Exit For
            Next o
            lj = o - 1

            ' A cycle shows up as a ruler-child edge whose levels differ by more than one, because
            ' placement reached one end from the seed and the other end only after going round.
            ' wyraz keeps the last such edge, with the end of smaller level number first. An empty
            ' wyraz means the component has no cycle.
            wyraz = ""
            For i = 1 To lj
                wyraz2 = Left(ggwynik(h, i), 2)
                l0 = CShort(wyraz2)

                For i1 = 2 To Len(ggwynik(h, i)) / 2
                    wyraz1 = Mid(ggwynik(h, i), 2 * i1 - 1, 2)
                    l1 = CShort(wyraz1)

                    If Math.Abs(Ver(h, l1) - Ver(h, l0)) > 1 Then
                        If Ver(h, l1) < Ver(h, l0) Then
                            wyraz = wyraz2 & wyraz1
                        Else
                            wyraz = wyraz1 & wyraz2
                        End If
                    End If
                Next i1
            Next i

            ' dh(h) collects the cycle as codes, starting from the first end of the closing edge.
            If wyraz <> "" Then
                wyraz0 = Left(wyraz, 2)
                dh(h) = wyraz0

                l0 = 0
                l1 = 0

                ' grafy1 gets one digit per cycle member: its list length in codes minus its ruler
                ' and minus the next cycle member, i.e. its other subjects. Str puts a space
                ' before non-negative numbers, so Right(..., 1) takes the digit. A list of 4
                ' characters or fewer has no such subjects. Otherwise ileGal counts the member,
                ' ilebp adds its subjects, and l0 and l1 keep the member with the most.
                For i = 1 To lj
                    If wyraz0 = Left(ggwynik(h, i), 2) Then
                        grafy1(h) = Right(Str(Len(ggwynik(h, i)) / 2 - 2), 1)

                        If Len(ggwynik(h, i)) <= 4 Then Exit For

                        ileGal(h) = ileGal(h) + 1
                        ilebp(h) = Len(ggwynik(h, i)) / 2 - 2
                        l0 = ilebp(h)
                        l1 = CShort(wyraz0)

                        Exit For
                    End If
                Next i

                ' Walks round the cycle. Each step finds the list in which the current member
                ' appears as a subject and takes that list's ruler as the next member, adding it
                ' to dh and its digit to grafy1. The walk ends when the member equals the second
                ' end of the closing edge, and the two outer loops bound it at lj by lj steps.
                For i1 = 1 To lj
                    For i = 1 To lj
                        For i2 = 2 To Len(ggwynik(h, i)) / 2
                            wyraz1 = Mid(ggwynik(h, i), 2 * i2 - 1, 2)
                            If wyraz0 = wyraz1 Then
                                wyraz0 = Left(ggwynik(h, i), 2)
                                dh(h) = dh(h) & wyraz0
                                grafy1(h) = grafy1(h) & Right(Str(Len(ggwynik(h, i)) / 2 - 2), 1)

                                If Len(ggwynik(h, i)) <= 4 Then Exit For

                                ileGal(h) = ileGal(h) + 1
                                ilebp(h) = ilebp(h) + Len(ggwynik(h, i)) / 2 - 2

                                If ((Len(ggwynik(h, i)) / 2) - 1) > l0 Then
                                    l0 = Len(ggwynik(h, i)) / 2 - 2
                                    l1 = CShort(wyraz0)
                                End If
                                Exit For
                            End If
                        Next i2

                        If wyraz0 = Right(wyraz, 2) Then Exit For
                    Next i

                    If wyraz0 = Right(wyraz, 2) Then Exit For
                Next i1

                ' ilepla counts the component's bodies off the cycle, and ilepo those of them not
                ' ruled directly by a cycle member. Nine bodies on a 4-member cycle with 3 direct
                ' subjects give ilepla = 5 and ilepo = 2.
                ilepla(h) = liczbaPla(p1, h) - Len(dh(h)) / 2
                ilepo(h) = ilepla(h) - ilebp(h)
                uwaga(h) = ""
                uwaga1(h) = ""
                dowiesz(h) = ""
                grafyDow(h) = ""

                ' Sorts the off-cycle bodies. A body whose ruler is on the cycle goes to uwaga.
                ' Any other goes to uwaga1, and its distance ik to the cycle is found by following
                ' rulers from its ruler's ruler. Each cycle position p reached is stored once in
                ' dowiesz as ng's code for p, which Val reads back as the position number.
                ' grafyDow gets its depth, and Ver(h, 12 + ik) counts the positions reached at
                ' depth ik.
                If ilepla(h) > 0 Then
                    For i = 1 To 12
                        If b(i) = h Then
                            For o = 1 To Len(dh(h)) / 2
                                If Mid(ng, 2 * i + 1, 2) = Mid(dh(h), 2 * o - 1, 2) Then Exit For
                            Next o

                            If o = Len(dh(h)) / 2 + 1 Then
                                For p = 1 To Len(dh(h)) / 2
                                    If wla(i) = Val(Mid(dh(h), 2 * p - 1, 2)) Then
                                        uwaga(h) = uwaga(h) & Mid(ng, 2 * i + 1, 2)
                                        Exit For
                                    End If
                                Next p

                                If p = Len(dh(h)) / 2 + 1 Then
                                    uwaga1(h) = uwaga1(h) & Mid(ng, 2 * i + 1, 2)
                                    o = wla(i)
                                    o = wla(o)
                                    p = 1
                                    ik = 2

                                    Do While Mid(ng, 2 * o + 1, 2) <> Mid(dh(h), 2 * p - 1, 2)
                                        If p < Len(dh(h)) / 2 Then
                                            p = p + 1
                                        Else
                                            o = wla(o)
                                            p = 1
                                            ik = ik + 1
                                        End If
                                    Loop

                                    For o = 1 To Len(dowiesz(h)) / 2
                                        If p = Val(Mid(dowiesz(h), 2 * o - 1, 2)) Then Exit For
                                    Next o

                                    If o = Len(dowiesz(h)) / 2 + 1 Then
                                        dowiesz(h) = dowiesz(h) & Mid(ng, 2 * p + 1, 2)
                                        grafyDow(h) = grafyDow(h) & Right(Str(ik), 1)
                                        Ver(h, 12 + ik) = CByte(Ver(h, 12 + ik) + 1)
                                    End If
                                End If
                            End If
                        End If
                    Next i
                End If

                ' Whatever the cykl routines below leave in dh, grafy1, dowiesz and grafyDow is
                ' overwritten by these four copies after the branch. A rotation therefore takes
                ' effect only if it is made in wyraz1 to wyraz4.
                wyraz1 = dowiesz(h)
                wyraz2 = grafyDow(h)
                wyraz3 = dh(h)
                wyraz4 = grafy1(h)

                ' Chooses the cycle's orientation odwrót ("t" or "n") and the arguments num1 and
                ' num2 for the cykl routines. The choice depends on the cycle length L = Len(dh)/2
                ' and on ileGal. When all but one member have subjects, odd L gives "n" with num1
                ' = L/2 + 1/2, and even L gives "t" with num1 = L/2 + 1: L = 5 gives 3 and L = 6
                ' gives 4.
                If Len(dh(h)) / 2 = ileGal(h) + 1 Then
                    If Len(dh(h)) / 4 <> Int(Len(dh(h)) / 4) Then
                        odwrót(h) = "n"
                        num1 = Len(dh(h)) / 4 + 1 / 2
                        num2 = 0
                    Else
                        odwrót(h) = "t"
                        num1 = Len(dh(h)) / 4 + 1
                        num2 = 0
                    End If
                    cyklujDziure()

                ElseIf ileGal(h) = 0 Then
                    ' A bare cycle is drawn as "t" only when it holds all 12 bodies.
                    If Len(dh(h)) / 2 = 12 Then
                        odwrót(h) = "t"
                    Else
                        odwrót(h) = "n"
                    End If

                ElseIf ileGal(h) = 1 Then
                    odwrót(h) = "t"
                    num1 = 1
                    num2 = 0
                    cyklujPlanete()

                ElseIf ileGal(h) = 2 Then
                    ' num3, as left by cyklujDwójkowoDziury, is compared with L - 2 down to L - 7.
                    ' Each outcome fixes the orientation and the range handed to cyklujPlanete.
                    cyklujDwójkowoDziury()
                    If num3 = Len(dh(h)) / 2 - 2 Then
                        odwrót(h) = "n"
                        num1 = 1
                        num2 = Len(wyraz3) / 2
                        cyklujPlanete()

                    ElseIf num3 = Len(dh(h)) / 2 - 3 Then
                        odwrót(h) = "t"
                        num1 = 2
                        num2 = Len(dh(h)) / 2
                        cyklujPlanete()

                    ElseIf num3 = Len(dh(h)) / 2 - 4 Then
                        If Len(dh(h)) / 2 = 5 Then
                            odwrót(h) = "t"
                            num1 = 2
                            num2 = Len(wyraz3) / 2
                        Else
                            odwrót(h) = "n"
                            num1 = 2
                            num2 = Len(wyraz3) / 2 - 1
                        End If
                        cyklujPlanete()

                    ElseIf num3 = Len(dh(h)) / 2 - 5 Then
                        If Len(dh(h)) / 2 = 7 Then
                            odwrót(h) = "n"
                            num1 = 2
                            num2 = Len(wyraz3) / 2 - 1
                        Else
                            odwrót(h) = "t"
                            ' Booleans count as -1. With L = 8 this gives num1 = 3 and num2 =
                            ' Len(wyraz3)/2 - 1; any other length here keeps num1 = 2 and num2 =
                            ' Len(wyraz3)/2.
                            num1 = 2 - (Len(dh(h)) / 2 = 8)
                            num2 = Len(wyraz3) / 2 + (Len(dh(h)) / 2 = 8)
                        End If
                        cyklujPlanete()

                    ElseIf num3 = Len(dh(h)) / 2 - 6 Then
                        If Len(dh(h)) / 2 = 7 Or Len(dh(h)) / 2 = 9 Then
                            odwrót(h) = "t"
                            num1 = 2 - (Len(dh(h)) / 2 = 9)
                            num2 = Len(wyraz3) / 2 + (Len(dh(h)) / 2 = 9)
                        Else
                            odwrót(h) = "n"
                            num1 = 2 - (Len(dh(h)) / 2 = 10)
                            num2 = Len(wyraz3) / 2 - 1 + (Len(dh(h)) / 2 = 10)
                        End If
                        cyklujPlanete()

                    ElseIf num3 = Len(dh(h)) / 2 - 7 Then
                        If Len(dh(h)) / 2 = 8 Or Len(dh(h)) / 2 = 10 Or Len(dh(h)) / 2 = 12 Then
                            odwrót(h) = "t"
                            ' For L = 12, num1 = 2 - 0 - 2 * (-1) = 4 and num2 is Len(wyraz3)/2 +
                            ' 2. For L = 10, num1 = 3 and num2 is one less than Len(wyraz3)/2. For
                            ' L = 8, they are 2 and Len(wyraz3)/2.
                            num1 = 2 - (Len(dh(h)) / 2 = 10) - 2 * (Len(dh(h)) / 2 = 12)
                            num2 = Len(wyraz3) / 2 + (Len(dh(h)) / 2 = 10) - 2 * (Len(dh(h)) / 2 = 12)
                        Else
                            odwrót(h) = "n"
                            num1 = 2 - (Len(dh(h)) / 2 = 11)
                            num2 = Len(wyraz3) / 2 - 1 + (Len(dh(h)) / 2 = 11)
                        End If
                        cyklujPlanete()
                    End If

                ElseIf ileGal(h) = 3 Then
                    ' With three members carrying subjects, cyklujDwójkowoDziury again sets num3.
                    ' For some lengths BadajDowieszki(h) fills wyraz5, and cyklujRaz is then
                    ' called a counted number of times.
                    cyklujDwójkowoDziury()

                    If num3 = Len(dh(h)) / 2 - 3 Then
                        If Len(dh(h)) / 2 = 3 Then
                            odwrót(h) = "t"
                            BadajDowieszki(h)
                            If Len(wyraz5) / 2 = 2 Then
                                ' When wyraz5 holds two codes, their sum sets the number of single
                                ' rotations: 3 gives one, 4 gives two and 5 none. With a single
                                ' code n, 4 - n rotations are made.
                                num1 = CShort(Left(wyraz5, 2)) + CShort(Right(wyraz5, 2))
                                If num1 = 3 Then
                                    cyklujRaz()
                                ElseIf num1 = 4 Then
                                    cyklujRaz()
                                    cyklujRaz()
                                ElseIf num1 = 5 Then
                                End If
                            ElseIf wyraz5 <> "" Then
                                num1 = CShort(Left(wyraz5, 2))
                                For i = 1 To 4 - num1
                                    cyklujRaz()
                                Next i
                            End If
                        Else
                            odwrót(h) = "t"
                            num1 = 2
                            num2 = Len(wyraz3) / 2
                            cyklujPlanete()
                        End If

                    ElseIf num3 = Len(dh(h)) / 2 - 4 Then
                        odwrót(h) = "n"
                        If Len(dh(h)) / 2 = 5 Then
                            num1 = 4
                            num2 = 5
                            cyklujPlanete()
                            BadajDowieszki(h)
                            If wyraz5 <> "" Then
                                If Val(Left(wyraz5, 2)) = 4 Then
                                    cyklujRaz()
                                    cyklujRaz()
                                End If
                            End If
                        ElseIf Len(dh(h)) / 2 = 6 Then
                            num1 = 3
                            num2 = 4
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 7 Then
                            odwrót(h) = "n"
                            num1 = 3
                            num2 = 5
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 8 Then
                            odwrót(h) = "n"
                            num1 = 2
                            num2 = 7
                            cyklujPlanete()
                        Else
                            odwrót(h) = "n"
                            num1 = 2
                            num2 = 8
                            cyklujPlanete()
                        End If

                    ElseIf num3 = Len(dh(h)) / 2 - 5 Then
                        If Len(dh(h)) / 2 = 6 Then
                            odwrót(h) = "t"
                            num1 = 1
                            num2 = 0
                            cyklujPlanete()
                            BadajDowieszki(h)
                            If wyraz5 <> "" Then
                                num1 = CShort(Left(wyraz5, 2))
                                ' With one code n in wyraz5, 7 - n single rotations follow the
                                ' planet rotation; a code of 5 gives two.
                                For i = 1 To 7 - num1
                                    cyklujRaz()
                                Next i
                            End If
                        ElseIf Len(dh(h)) / 2 = 7 Then
                            odwrót(h) = "t"
                            num1 = 4
                            num2 = 5
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 8 Then
                            odwrót(h) = "t"
                            num1 = 4
                            num2 = 6
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 9 Then
                            odwrót(h) = "t"
                            num1 = 4
                            num2 = 7
                            cyklujDziure()
                        End If

                    ElseIf num3 = Len(dh(h)) / 2 - 6 Then
                        If Len(dh(h)) / 2 = 8 Then
                            odwrót(h) = "n"
                            num1 = 4
                            num2 = 5
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 9 Then
                            odwrót(h) = "n"
                            num1 = 4
                            num2 = 6
                            cyklujDziure()
                        End If

                    ElseIf num3 = Len(dh(h)) / 2 - 7 Then
                        odwrót(h) = "t"
                        num1 = 5
                        num2 = 6
                        cyklujDziure()
                        BadajDowieszki(h)
                        If wyraz5 <> "" Then
                            num1 = CShort(Left(wyraz5, 2))
                            For i = 1 To 10 - num1
                                cyklujRaz()
                            Next i
                        End If
                    End If

                ElseIf ileGal(h) = 4 Then
                    ' With four members carrying subjects, num2 as left by cyklujDwójkowoPlanety
                    ' selects the branch. The branch then reuses num1 and num2 as its own
                    ' arguments.
                    cyklujDwójkowoPlanety()
                    If num2 = 4 Then
                        odwrót(h) = "n"
                        If Len(dh(h)) / 2 = 4 Then
                            BadajDowieszki(h)
                            If Len(wyraz5) / 2 = 1 Then
                                num1 = CShort(wyraz5)
                                For i = 1 To 5 - num1
                                    cyklujRaz()
                                Next i
                            ElseIf Len(wyraz5) / 2 = 2 Then
                                num1 = CShort(Left(wyraz5, 2))
                                num2 = CShort(Right(wyraz5, 2))
                                ' Two codes that differ by 1 lead to 5 minus the larger one
                                ' rotations; codes 2 and 3 give two. Other pairs leave the order
                                ' unchanged.
                                If Math.Abs(num1 - num2) = 1 Then
                                    If num2 > num1 Then
                                        num1 = num2
                                    End If
                                    For i = 1 To 5 - num1
                                        cyklujRaz()
                                    Next i
                                End If
                            End If
                        ElseIf Len(dh(h)) / 2 = 5 Then
                            num1 = 3
                            num2 = 0
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 6 Then
                            num1 = 3
                            num2 = 4
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 7 Then
                            odwrót(h) = "n"
                            num1 = 3
                            num2 = 5
                            cyklujDziure()
                        ElseIf Len(dh(h)) / 2 = 8 Then
                            odwrót(h) = "n"
                            num1 = 3
                            num2 = 6
                            cyklujDziure()
                        End If
                    ElseIf num2 = 3 Then
                        odwrót(h) = "t"
                        num1 = 2
                        num2 = Len(dh(h)) / 2
                    ElseIf num2 = 2 Then
                        odwrót(h) = "n"
                        num1 = 1
                        num2 = Len(dh(h)) / 2
                        cyklujPlanete()
                        BadajDowieszki(h)
                        If wyraz5 <> "" And Val(wyraz5) <> num1 And Val(wyraz5) <> num2 Then
                            ' The bound is 4 plus a Boolean: L = 6 gives three rotations and other
                            ' lengths four. This happens only when wyraz5 names a position other
                            ' than num1 and num2.
                            For i = 1 To 4 + (Len(dh(h)) / 2 = 6)
                                cyklujRaz()
                            Next i
                        End If
                    ElseIf num2 = 1 Then
                        odwrót(h) = "t"
                        num1 = 1
                        num2 = 0
                        cyklujPlanete()
                    End If

                ElseIf ileGal(h) = 5 Then
                    cyklujDwójkowoPlanety()
                    If num2 = 5 Then
                        BadajDowieszki(h)
                        If wyraz5 = "" Then
                            odwrót(h) = "t"
                            num1 = 3
                            num2 = Len(dh(h)) / 2 - 1
                            cyklujPlanete()

                        ElseIf Len(wyraz5) / 2 = 1 Then
                            odwrót(h) = "t"
                            ' One code n in wyraz5 gives L - n + 1 rotations: L = 6 and n = 2 make
                            ' 5.
                            For i = 1 To Len(dh(h)) / 2 - Val(wyraz5) + 1
                                cyklujRaz()
                            Next i

                        ElseIf Len(wyraz5) / 2 = 2 Then
                            ' Codes differing by 1 or 4 draw the cycle as "n", and any other
                            ' difference as "t". If either code equals L, no rotation is made.
                            ' Otherwise the count subtracts a Boolean, which adds 1 or 2 when the
                            ' left code is larger. With L = 6, "0203" gives 6 - 2 = 4 rotations
                            ' and "0302" gives 6 - 3 + 1 = 4.
                            If Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 1 Or Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 4 Then
                                odwrót(h) = "n"
                            Else
                                odwrót(h) = "t"
                            End If

                            If Val(Left(wyraz5, 2)) = Len(dh(h)) / 2 Or Val(Right(wyraz5, 2)) = Len(dh(h)) / 2 Then

                            ElseIf Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 1 Then
                                For i = 1 To Len(dh(h)) / 2 - Val(Left(wyraz5, 2)) - (Val(Left(wyraz5, 2)) > Val(Right(wyraz5, 2)))
                                    cyklujRaz()
                                Next i
                            ElseIf Math.Abs(Val(Left(wyraz5, 2)) - Val(Right(wyraz5, 2))) = 2 Then
                                For i = 1 To Len(dh(h)) / 2 - Val(Left(wyraz5, 2)) - 2 * (Val(Left(wyraz5, 2)) > Val(Right(wyraz5, 2)))
                                    cyklujRaz()
                                Next i
                            Else
                                cyklujRaz()
                            End If
                        End If
                    Else
                        odwrót(h) = "t"
                        num1 = 2
                        num2 = Len(dh(h)) / 2
                        cyklujPlanete()
                    End If

                ElseIf ileGal(h) = 6 Then
                    odwrót(h) = "n"
                End If

                ' Puts back the cycle strings, carrying any rotation made in the copies.
                dh(h) = wyraz3
                grafy1(h) = wyraz4
                dowiesz(h) = wyraz1
                grafyDow(h) = wyraz2

                ' Clears rows 0 to 12 and the level of every body, because Ver(h, 1 to 12) is
                ' indexed by body and the cycle layout below assigns fresh rows. The depth
                ' counters in columns 13 to 24 stay.
                For i1 = 0 To 12
                    poziomy(h, i1) = ""
                    Ver(h, i1) = 0
                    wew(i1) = 0
                    a(i1) = 0
                Next i1

                ' Fixed layouts per cycle length and orientation. Digit i of grafy2 is the column
                ' and digit i of grafy the row of cycle member i. The row strings list members per
                ' row, with "XX" taking up a slot where a row is open in the middle. wyraz1 and
                ' wyraz2 now hold the leftmost and rightmost column for rows 1 to 5.
                If Len(dh(h)) / 2 = 3 Then
                    If odwrót(h) = "n" Then
                        If ileGal(h) < 3 Then
                            grafy2 = "456"
                            grafy = "212"
                            poziomy(h, 1) = Mid(wyraz3, 3, 2)
                            poziomy(h, 2) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 5, 2)
                            wyraz1 = "54000"
                            wyraz2 = "56000"
                        Else
                            grafy2 = "357"
                            grafy = "313"
                            poziomy(h, 1) = Mid(wyraz3, 3, 2)
                            poziomy(h, 3) = Mid(wyraz3, 1, 2) & "XX" & Mid(wyraz3, 5, 2)
                            wyraz1 = "55300"
                            wyraz2 = "55700"
                        End If
                    ElseIf odwrót(h) = "t" Then
                        grafy2 = "546"
                        grafy = "211"
                        poziomy(h, 1) = Mid(wyraz3, 3, 2) & Mid(wyraz3, 5, 2)
                        poziomy(h, 2) = Mid(wyraz3, 1, 2)
                        wyraz1 = "45000"
                        wyraz2 = "65000"
                    End If

                ElseIf Len(dh(h)) / 2 = 4 Then
                    If odwrót(h) = "t" Then
                        grafy2 = "5357"
                        grafy = "3212"
                        poziomy(h, 1) = Mid(wyraz3, 5, 2)
                        poziomy(h, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 7, 2)
                        poziomy(h, 3) = Mid(wyraz3, 1, 2)
                        wyraz1 = "53500"
                        wyraz2 = "57500"
                    ElseIf odwrót(h) = "n" Then
                        grafy2 = "4466"
                        grafy = "2112"
                        poziomy(h, 1) = Mid(wyraz3, 3, 2) & Mid(wyraz3, 5, 2)
                        poziomy(h, 2) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 7, 2)
                        wyraz1 = "44000"
                        wyraz2 = "66000"
                    End If

                ElseIf Len(dh(h)) / 2 = 5 Then
                    If odwrót(h) = "n" Then
                        grafy2 = "43576"
                        grafy = "32123"
                        poziomy(h, 1) = Mid(wyraz3, 5, 2)
                        poziomy(h, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 7, 2)
                        poziomy(h, 3) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 9, 2)
                        wyraz1 = "53400"
                        wyraz2 = "57600"
                    ElseIf odwrót(h) = "t" Then
                        grafy2 = "53467"
                        grafy = "32112"
                        poziomy(h, 1) = Mid(wyraz3, 5, 2) & Mid(wyraz3, 7, 2)
                        poziomy(h, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 9, 2)
                        poziomy(h, 3) = Mid(wyraz3, 1, 2)
                        wyraz1 = "43500"
                        wyraz2 = "67500"
                    End If

                ElseIf Len(dh(h)) / 2 = 6 Then
                    If odwrót(h) = "n" Then
                        grafy2 = "434676"
                        grafy = "321123"
                        poziomy(h, 1) = Mid(wyraz3, 5, 2) & Mid(wyraz3, 7, 2)
                        poziomy(h, 2) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 9, 2)
                        poziomy(h, 3) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 11, 2)
                        wyraz1 = "43400"
                        wyraz2 = "67600"
                    ElseIf odwrót(h) = "t" Then
                        grafy2 = "533577"
                        grafy = "432123"
                        poziomy(h, 1) = Mid(wyraz3, 7, 2)
                        poziomy(h, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 9, 2)
                        poziomy(h, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 11, 2)
                        poziomy(h, 4) = Mid(wyraz3, 1, 2)
                        wyraz1 = "53350"
                        wyraz2 = "57750"
                    End If

                ElseIf Len(dh(h)) / 2 = 7 Then
                    If odwrót(h) = "n" Then
                        grafy2 = "4335776"
                        grafy = "4321234"
                        poziomy(h, 1) = Mid(wyraz3, 7, 2)
                        poziomy(h, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 9, 2)
                        poziomy(h, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 11, 2)
                        poziomy(h, 4) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 13, 2)
                        wyraz1 = "53340"
                        wyraz2 = "57760"
                    ElseIf odwrót(h) = "t" Then
                        grafy2 = "5334677"
                        grafy = "4321123"
                        poziomy(h, 1) = Mid(wyraz3, 7, 2) & Mid(wyraz3, 9, 2)
                        poziomy(h, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 11, 2)
                        poziomy(h, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 13, 2)
                        poziomy(h, 4) = Mid(wyraz3, 1, 2)
                        wyraz1 = "43350"
                        wyraz2 = "67750"
                    End If

                ElseIf Len(dh(h)) / 2 = 8 Then
                    If odwrót(h) = "n" Then
                        grafy2 = "43346776"
                        grafy = "43211234"
                        poziomy(h, 1) = Mid(wyraz3, 7, 2) & Mid(wyraz3, 9, 2)
                        poziomy(h, 2) = Mid(wyraz3, 5, 2) & "XX" & Mid(wyraz3, 11, 2)
                        poziomy(h, 3) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 13, 2)
                        poziomy(h, 4) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 15, 2)
                        wyraz1 = "43340"
                        wyraz2 = "67760"
                    ElseIf odwrót(h) = "t" Then
                        grafy2 = "53235787"
                        grafy = "54321234"
                        poziomy(h, 1) = Mid(wyraz3, 9, 2)
                        poziomy(h, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 11, 2)
                        poziomy(h, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 13, 2)
                        poziomy(h, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 15, 2)
                        poziomy(h, 5) = Mid(wyraz3, 1, 2)
                        wyraz1 = "53235"
                        wyraz2 = "57875"
                    End If

                ElseIf Len(dh(h)) / 2 = 9 Then
                    If odwrót(h) = "n" Then
                        grafy2 = "432357876"
                        grafy = "543212345"
                        poziomy(h, 1) = Mid(wyraz3, 9, 2)
                        poziomy(h, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 11, 2)
                        poziomy(h, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 13, 2)
                        poziomy(h, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 15, 2)
                        poziomy(h, 5) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 17, 2)
                        wyraz1 = "53234"
                        wyraz2 = "57876"
                    ElseIf odwrót(h) = "t" Then
                        grafy2 = "532346787"
                        grafy = "543211234"
                        poziomy(h, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2)
                        poziomy(h, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 13, 2)
                        poziomy(h, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 15, 2)
                        poziomy(h, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 17, 2)
                        poziomy(h, 5) = Mid(wyraz3, 1, 2)
                        wyraz1 = "43235"
                        wyraz2 = "67875"
                    End If

                ElseIf Len(dh(h)) / 2 = 10 Then
                    If odwrót(h) = "t" Then
                        grafy2 = "5433456776"
                        grafy = "5542111245"
                        poziomy(h, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2) & Mid(wyraz3, 13, 2)
                        poziomy(h, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 15, 2)
                        poziomy(h, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 17, 2)
                        poziomy(h, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 19, 2)
                        poziomy(h, 5) = Mid(wyraz3, 1, 2)
                        wyraz1 = "43235"
                        wyraz2 = "67875"
                    ElseIf odwrót(h) = "n" Then
                        grafy2 = "4323467876"
                        grafy = "5432112345"
                        poziomy(h, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2)
                        poziomy(h, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 13, 2)
                        poziomy(h, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 15, 2)
                        poziomy(h, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 17, 2)
                        poziomy(h, 5) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 19, 2)
                        wyraz1 = "43234"
                        wyraz2 = "67876"
                    End If

                ElseIf Len(dh(h)) / 2 = 11 Then
                    grafy2 = "54323467876"
                    grafy = "55432112345"
                    poziomy(h, 1) = Mid(wyraz3, 9, 2) & Mid(wyraz3, 11, 2) & Mid(wyraz3, 13, 2)
                    poziomy(h, 2) = Mid(wyraz3, 7, 2) & "XX" & Mid(wyraz3, 15, 2)
                    poziomy(h, 3) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 17, 2)
                    poziomy(h, 4) = Mid(wyraz3, 3, 2) & "XX" & Mid(wyraz3, 19, 2)
                    poziomy(h, 5) = Mid(wyraz3, 1, 2) & Mid(wyraz3, 21, 2)
                    wyraz1 = "43234"
                    wyraz2 = "67876"
                ElseIf Len(dh(h)) / 2 = 12 Then
                    grafy2 = "543234567876"
                    grafy = "554321112345"
                    poziomy(h, 1) = Mid(wyraz3, 11, 2) & Mid(wyraz3, 13, 2) & Mid(wyraz3, 15, 2)
                    poziomy(h, 2) = Mid(wyraz3, 9, 2) & "XXXX" & Mid(wyraz3, 17, 2)
                    poziomy(h, 3) = Mid(wyraz3, 7, 2) & "XXXXXX" & Mid(wyraz3, 19, 2)
                    poziomy(h, 4) = Mid(wyraz3, 5, 2) & "XXXX" & Mid(wyraz3, 21, 2)
                    poziomy(h, 5) = Mid(wyraz3, 3, 2) & Mid(wyraz3, 1, 2) & Mid(wyraz3, 23, 2)
                    wyraz1 = "43234"
                    wyraz2 = "67876"
                End If

                For i = 1 To 5
                    ' A zero digit marks a row with no cycle member and becomes column 5: 0 minus
                    ' 5 times True (-1) gives 5. Rows 6 to 12 start at 5 too, so their extents can
                    ' only widen from the column that the spreading code treats as the middle.
                    ggp0(i) = Val(Mid(wyraz1, i, 1)) - 5 * (Val(Mid(wyraz1, i, 1)) = 0)
                    ggq0(i) = Val(Mid(wyraz2, i, 1)) - 5 * (Val(Mid(wyraz2, i, 1)) = 0)
                Next i

                For i = 6 To 12
                    ggp0(i) = 5
                    ggq0(i) = 5
                Next i

                maxVer = 1
                lewo = 5
                prawo = 5
                ' Places each cycle member from the tables and counts members per row in done.
                ' maxVer takes the lowest row, and lewo and prawo the outer columns.
                For i = 1 To Len(dh(h)) / 2
                    l2 = CShort(Mid(dh(h), 2 * i - 1, 2))
                    Hor(h, l2) = Mid(grafy2, i, 1)
                    Ver(h, l2) = CByte(Mid(grafy, i, 1))
                    a(l2) = 1
                    done(h, Ver(h, l2)) = done(h, Ver(h, l2)) + 1

                    If Ver(h, l2) > maxVer Then
                        maxVer = Ver(h, l2)
                    End If

                    If Hor(h, l2) < lewo Then
                        lewo = Hor(h, l2)
                    ElseIf Hor(h, l2) > prawo Then
                        prawo = Hor(h, l2)
                    End If
                Next i

                ' Hangs each member's direct subjects, taken from uwaga, one row below it. ij, as
                ' left by lokuj, is the cycle position handled, lk its subject count and ik the
                ' subject's index. The offset ik - (lk + 1)/2 centres them: lk = 3 gives -1, 0 and
                ' 1 spacing units. ddde = 1 + 1/3 * True shrinks the unit to 2/3 when lk > 3.
                For i = 1 To Len(grafy1(h))
                    lokuj(h, i)

                    If Mid(grafy1(h), ij, 1) <> "0" Then
                        l1 = CShort(Mid(dh(h), 2 * ij - 1, 2))
                        If Val(Mid(grafy1(h), ij, 1)) > 0 Then
                            lk = CShort(Mid(grafy1(h), ij, 1))
                            ik = 1
                            For o = 1 To Len(uwaga(h)) / 2
                                l2 = CShort(Mid(uwaga(h), 2 * o - 1, 2))
                                If wla(l2) = l1 And a(l2) = 0 Then
                                    Ver(h, l2) = CByte(Ver(h, l1) + 1)
                                    ddde = 1 + 1 / 3 * (lk > 3)
                                    skok = 0

                                    If ij = 1 Then
                                        ' For the first member, the unit grows to 4/3 of ddde when
                                        ' the cycle is "t" with at most three subjects, since 1 -
                                        ' (-1)/3 = 4/3.
                                        Hor(h, l2) = Hor(h, l1) + (1 - (odwrót(h) = "t" And lk < 4) / 3) * ddde * (ik - (lk + 1) / 2)

                                    ElseIf ij = Len(dh(h)) / 2 And odwrót(h) = "n" Then
                                        ' SprawdzHoryzont(h, ddde) sets skok and skik, used here
                                        ' as offset and spacing. skok is set again as the
                                        ' horizontal scale after each component is measured, so
                                        ' that assignment has to come after this layout.
                                        SprawdzHoryzont(h, ddde)
                                        Hor(h, l2) = skok + Hor(h, l1) + skik * (ik - (lk + 1) / 2)

                                    ElseIf Ver(h, l1) = 1 And (Len(dh(h)) / 2 = 3 And odwrót(h) = "n" Or Len(dh(h)) / 2 = 4 And odwrót(h) = "t" Or Len(dh(h)) / 2 > 4) Then
                                        ' wew(l2) = 1 marks subjects hung from a member on the top
                                        ' row. They are moved to evenly spaced rows before
                                        ' drawing.
                                        wew(l2) = 1
                                        SprawdzHoryzont(h, ddde)
                                        Hor(h, l2) = Hor(h, l1) + skik * (ik - (lk + 1) / 2)

                                    ElseIf Ver(h, l1) = 1 And Len(dh(h)) / 2 Mod 2 = 0 And odwrót(h) = "n" And (ij = Len(dh(h)) / 4 Or ij = Len(dh(h)) / 4 + 1) Then
                                        ' The Booleans push subjects away from column 5. With Hor
                                        ' = 4 and ik = 2, the result is 4 + 1.5 * 2 * (-1) = 1,
                                        ' and a member right of column 5 sends them right by the
                                        ' same amount.
                                        Hor(h, l2) = Hor(h, l1) + 1.5 * ik * (Hor(h, l1) < 5) - 1.5 * ik * (Hor(h, l1) > 5)

                                    ElseIf (ij = 2 Or ij = Len(dh(h)) / 2) And odwrót(h) = "t" Then
                                        ' The second member (ij = 2) moves its subjects left and
                                        ' the last member moves them right, by (1 + 3 * (ik -
                                        ' 1))/3 columns. When L = 3 the shift is ik columns,
                                        ' because -2 * (-1) adds 2. With L = 5 and ik = 1 the
                                        ' shift is a third of a column.
                                        Hor(h, l2) = Hor(h, l1) + (1 - 2 * (Len(dh(h)) / 2 = 3) + 3 * (ik - 1)) / 3 * (ij = 2) - (1 - 2 * (Len(dh(h)) / 2 = 3) + 3 * (ik - 1)) / 3 * (ij = Len(dh(h)) / 2)
                                    ElseIf (ij = 2 Or ij = Len(dh(h)) / 2 - 1) And odwrót(h) = "n" Then
                                        Hor(h, l2) = Hor(h, l1) + (2 + 3 * (ik - 1)) / 3 * (ij = 2) - (2 + 3 * (ik - 1)) / 3 * (ij = Len(dh(h)) / 2 - 1)
                                    Else
                                        Hor(h, l2) = Hor(h, l1) + ik * (Hor(h, l1) < 5) - ik * (Hor(h, l1) > 5)
                                    End If

                                    a(l2) = 1
                                    If Hor(h, l2) < ggp0(Ver(h, l2)) Then
                                        ggp0(Ver(h, l2)) = Hor(h, l2)
                                    End If
                                    If Hor(h, l2) > ggq0(Ver(h, l2)) Then
                                        ggq0(Ver(h, l2)) = Hor(h, l2)
                                    End If
                                    ' Stops once all lk subjects of this member are placed, so
                                    ' subjects of the same ruler elsewhere in uwaga are not
                                    ' counted twice.
                                    If ik = lk Then Exit For
                                    ik = ik + 1
                                End If
                            Next o
                        End If
                    End If
                Next i

                ' Places bodies two steps from the cycle. For each direct subject l1 with u(l1) =
                ' lk children, its unplaced subjects from uwaga1 go one row below, centred by ik -
                ' (lk + 1)/2. The unit ddde is 1 when lk < 4 and 2/3 otherwise. wew is inherited,
                ' codes are put in front of their row string, and the placed codes gather in
                ' wyraz.
                wyraz = ""
                If ilepo(h) > 0 Then
                    For o = 1 To Len(uwaga(h)) / 2
                        l1 = CShort(Mid(uwaga(h), 2 * o - 1, 2))
                        lk = u(l1)
                        ddde = 2 / 3 - 1 / 3 * (lk < 4)
                        ik = 1

                        For i = 1 To ilepo(h)
                            If lk = 0 Then Exit For
                            l2 = CShort(Mid(uwaga1(h), 2 * i - 1, 2))

                            If wla(l2) = l1 And a(l2) = 0 Then
                                Ver(h, l2) = CByte(Ver(h, l1) + 1)
                                wew(l2) = wew(l1)
                                SprawdzHoryzont(h, ddde)
                                Hor(h, l2) = skok + Hor(h, l1) + skik * (ik - (lk + 1) / 2)
                                a(l2) = 1

                                poziomy(h, Ver(h, l2)) = Mid(ng, 2 * l2 + 1, 2) & poziomy(h, Ver(h, l2))

                                If Hor(h, l2) < ggp0(Ver(h, l2)) Then
                                    ggp0(Ver(h, l2)) = Hor(h, l2)
                                ElseIf Hor(h, l2) > ggq0(Ver(h, l2)) Then
                                    ggq0(Ver(h, l2)) = Hor(h, l2)
                                End If

                                ik = ik + 1
                                wyraz = wyraz & Mid(uwaga1(h), 2 * i - 1, 2)
                            End If
                        Next i
                    Next o
                End If

                ' Places the deeper bodies. Each pass splits uwaga1 into placed (wyraz) and
                ' unplaced (wyraz0) codes, and hangs an unplaced body under its ruler once that
                ' ruler is placed. Passes repeat until every code in uwaga1 is placed.
                If ilepo(h) > 0 Then
                    Do While Len(wyraz) <> Len(uwaga1(h))
                        wyraz = ""
                        wyraz0 = ""

                        For i = 1 To Len(uwaga1(h)) / 2
                            If a(CShort(Mid(uwaga1(h), 2 * i - 1, 2))) = 0 Then
                                wyraz0 = wyraz0 & Mid(uwaga1(h), 2 * i - 1, 2)
                            Else
                                wyraz = wyraz & Mid(uwaga1(h), 2 * i - 1, 2)
                            End If
                        Next i

                        For i1 = 1 To Len(uwaga1(h)) / 2
                            l1 = CShort(Mid(uwaga1(h), 2 * i1 - 1, 2))
                            lk = u(l1)
                            ik = 1

                            For i = 1 To Len(wyraz0) / 2
                                l2 = CShort(Mid(wyraz0, 2 * i - 1, 2))

                                If wla(l2) = l1 And a(l1) = 1 Then
                                    Ver(h, l2) = CByte(Ver(h, l1) + 1)
                                    ddde = 2 / 3
                                    SprawdzHoryzont(h, ddde)
                                    Hor(h, l2) = skok + Hor(h, l1) + skik * (ik - (lk + 1) / 2)
                                    a(l2) = 1

                                    poziomy(h, Ver(h, l2)) = Mid(ng, 2 * l2 + 1, 2) & poziomy(h, Ver(h, l2))

                                    If Hor(h, l2) < ggp0(Ver(h, l2)) Then
                                        ggp0(Ver(h, l2)) = Hor(h, l2)
                                    End If

                                    If Hor(h, l2) > ggq0(Ver(h, l2)) Then
                                        ggq0(Ver(h, l2)) = Hor(h, l2)
                                    End If

                                    wyraz = wyraz & Mid(wyraz0, 2 * i - 1, 2)
                                    ik = ik + 1
                                End If
                            Next i
                        Next i1
                    Loop
                End If

                ' a3 becomes the lowest row used by any shown body, and a4 = 1 because the cycle
                ' tables start at row 1.
                a4 = 1
                a3 = 0
                For i = 1 To 12
                    If Ver(h, i) > a3 And Not (i = 9 And Not lokERI _
                      Or i = 10 And Not wysSED _
                      Or i = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
                      Or i = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer Or Not wysCHI) _
                      Or i = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri Or Not lokCER)) Then _
                      a3 = Ver(h, i)
                Next i

            Else
                ' Without a cycle, a3 and a4 keep the extremes reached during placement around
                ' level 12.
                wyraz3 = ""
            End If

            ggmin(h) = 0
            abc(h) = 0
            num1 = 5
            num2 = 5
            num3 = 0

            ' Renumbers levels a4 to a3 as rows from 1 and sets wspy to row times 82/(rows + 1).
            ' With a4 = 11 and a3 = 14 there are 4 rows and the step is 82/5 = 16.4, so a body at
            ' level 12 gets row 2 and wspy 32.8. The first correction adds 3 for some deep
            ' layouts. The second, for L > 9 and column 5, gives -1 * (-1) * ((i = 1) - (i = 5)),
            ' which is -1 for row 1 and +1 for row 5.
            For i = 1 To a3 - a4 + 1
                For i1 = 1 To 12
                    If Not (i1 = 9 And Not lokERI _
                      Or i1 = 10 And Not wysSED _
                      Or i1 = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
                      Or i1 = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer Or Not wysCHI) _
                      Or i1 = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri Or Not lokCER)) Then
                        If Ver(h, i1) = a4 + i - 1 Then
                            Ver(h, i1) = i
                            wspy(h, i1) = 82 / (a3 - a4 + 2) * Ver(h, i1) _
                              - 3 * (Len(dh(h)) / 2 = 4 And odwrót(h) = "n" And a3 - a4 > 4 Or Len(dh(h)) / 2 = 3 And odwrót(h) = "t" And a3 - a4 > 5 Or dh(h) = "" And a3 - a4 > 5) _
                              - 1 * (Len(dh(h)) / 2 > 9 And Hor(h, i1) = 5) * ((i = 1) - (i = 5))
                        End If
                    End If
                Next i1
                ' Copying row a4 + i - 1 down to row i never overwrites a row still to be read,
                ' because a4 is at least 1 and i grows.
                poziomy(h, i) = poziomy(h, a4 + i - 1)

                ' Without a cycle, the width is the most populated row, which abc keeps as the row
                ' to lay out first. With a cycle, num1 and num2 collect the outermost columns and
                ' the width in slots is half their span plus one: columns 3 to 7 give 3.
                If dh(h) = "" Then
                    If Len(poziomy(h, i)) / 2 > ggmin(h) Then
                        ggmin(h) = Len(poziomy(h, i)) / 2
                        abc(h) = i
                    End If
                Else
                    If ggp0(i) < num1 Then
                        num1 = ggp0(i)
                    End If
                    If ggq0(i) > num2 Then
                        num2 = ggq0(i)
                    End If
                    If num2 - num1 > ggmin(h) Then
                        ggmin(h) = (num2 - num1) / 2 + 1
                    End If
                    If Len(poziomy(h, i)) / 2 > num3 Then
                        num3 = Len(poziomy(h, i)) / 2
                    End If
                End If
            Next i

            ' ggf0 is the leftmost column, subtracted when columns are turned into x positions.
            ' For a cycle, abc is 2 plus 1 for each of L > 4, L > 6 and L > 8, plus 1 for "t" with
            ' L of 4, 6 or 8: L = 7 gives 4.
            If dh(h) <> "" Then
                ggf0(h) = num1
                abc(h) = 2 - (Len(dh(h)) / 2 > 4) - (Len(dh(h)) / 2 > 6) - (Len(dh(h)) / 2 > 8) - (odwrót(h) = "t" And (Len(dh(h)) / 2 = 4 Or Len(dh(h)) / 2 = 6 Or Len(dh(h)) / 2 = 8))
            End If

            ' startX is the sum of earlier widths plus a one-slot gap each. skok = 91/sumaSzer is
            ' recomputed after every component, so drawing uses the last value for all of them.
            ' Widths 5 and 3 give startX 0 and 6, sumaSzer 10 and skok 9.1.
            szerZap(h) = ggmin(h)
            abcZap(h) = abc(h)
            bbc(h) = a3 - a4 + 1
            startX(h) = sumaSzer
            sumaSzer = sumaSzer + ggmin(h) + 1
            skok = 91 / sumaSzer
            krokY = 82 / (a3 - a4 + 2)
            pary(h + 1) = ""

            ' The unplaced shown bodies become the records of the next component, each paired with
            ' wla(i). When none remain, lp takes the number of components and the loop ends.
            If li < 12 - street Then
                For i = 1 To 12
                    If c(i) = 0 And Not (i = 9 And Not lokERI _
                      Or i = 10 And Not wysSED _
                      Or i = 11 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysLIL) _
                      Or i = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer Or Not wysCHI) _
                      Or i = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri Or Not lokCER)) Then _
                      pary(h + 1) = pary(h + 1) & Mid$(ng, 2 * i + 1, 2) & Mid$(ng, 2 * wla(i) + 1, 2)
                Next i
            Else
                lp = h
                Exit For
            End If
        Next h

        ' a is cleared so that the drawing stage can reuse it to mark cycle members and placed
        ' bodies.
        For i = 1 To 12
            a(i) = 0
        Next i

        ' A chart of one tree component whose top row holds a single body has a final dispositor.
        ' ggy(p1) keeps that body for the header.
        If lp = 1 And dh(1) = "" And Len(poziomy(1, 1)) / 2 = 1 Then
            ggy(p1) = CInt(poziomy(1, 1))
        End If

        For gr = 1 To lp
            wyraz3 = dh(gr)
            If dh(gr) <> "" Then
                ' For a cycle component, a marks the members with 2. Each body's x is skok *
                ' (startX + 1) plus half a skok per column from ggf0. With skok 9.1, startX 0,
                ' ggf0 3 and column 7, x = 9.1 + 9.1 * 2 = 27.3. For L > 7, members in columns 3
                ' and 7 and their direct subjects move a third of skok outward.
                k1 = liczbaPla(p1, gr)
                For i = 1 To Len(dh(gr)) / 2
                    a(CShort(Mid(dh(gr), 2 * i - 1, 2))) = 2
                Next i
                For i = 1 To 12
                    If b(i) = gr Then
                        wspx(gr, i) = skok * (startX(gr) + 1) + skok * (Hor(gr, i) - ggf0(gr)) / 2
                        If a(i) = 2 And Len(dh(gr)) / 2 > 7 Then
                            If Hor(gr, i) = 3 Then
                                wspx(gr, i) = wspx(gr, i) - skok / 3
                                For i1 = 1 To 12
                                    If b(i1) = gr And Ver(gr, i1) = Ver(gr, i) + 1 And wla(i1) = i And a(i1) < 2 Then
                                        wspx(gr, i1) = wspx(gr, i1) - skok / 3
                                    End If
                                Next i1
                            ElseIf Hor(gr, i) = 7 Then
                                wspx(gr, i) = wspx(gr, i) + skok / 3
                                For i1 = 1 To 12
                                    If b(i1) = gr And Ver(gr, i1) = Ver(gr, i) + 1 And wla(i1) = i And a(i1) < 2 Then
                                        wspx(gr, i1) = wspx(gr, i1) + skok / 3
                                    End If
                                Next i1
                            End If
                        End If
                    End If
                Next i
            Else
                ' For a tree component, follows rulers from each body up to level 1, or to a
                ' self-ruled body, to find its root. It counts bodies per root and keeps the first
                ' two distinct roots, the larger group first after the swap. o and p count each
                ' root's bodies on row abc.
                korzenie(1) = 0
                korzenie(2) = 0

                For i = 1 To 12
                    ileKorzen(i) = 0
                Next i

                For i = 1 To 12
                    If b(i) = gr Then
                        j = i
                        Do While Ver(gr, j) > 1
                            If j = wla(j) Then Exit Do
                            j = wla(j)
                        Loop

                        korzen(i) = j
                        ileKorzen(j) = ileKorzen(j) + 1

                        If korzenie(1) = 0 Then
                            korzenie(1) = j
                        ElseIf korzenie(2) = 0 And j <> korzenie(1) Then
                            korzenie(2) = j
                        End If
                    End If
                Next i

                If ileKorzen(korzenie(1)) < ileKorzen(korzenie(2)) Then swapInt(korzenie(1), korzenie(2))
                o = 0
                p = 0
                For i = 1 To 12
                    If b(i) = gr And Ver(gr, i) = abc(gr) Then
                        If korzen(i) = korzenie(1) Then
                            o = o + 1
                        ElseIf korzen(i) = korzenie(2) Then
                            p = p + 1
                        End If
                    End If
                Next i

                c2 = 0
                byl = 0

' Whenever SprawdzMiejsce leaves byl above zero and c2 <= 2 * bbc, placement jumps back here. The
' component's bodies are cleared and layout restarts from a new start row; byl is then used as a
' body number.
ponow:
                If byl > 0 And c2 <= 2 * bbc(gr) Then
                    For i = 1 To 12
                        If b(i) = gr Then
                            a(i) = 0
                            num(i) = 0
                            done(gr, i) = 0
                            wspx(gr, i) = 0
                        End If
                    Next i

                    k1 = 0
                    c2 = c2 + 1

                    ' The start row is the row of body byl for retries 1 to bbc - 1, then rows bbc
                    ' down to 1, then the saved row and width at c2 = 2 * bbc. With bbc = 3:
                    ' retries 1 and 2 use byl's row, retries 3 to 5 use rows 3, 2 and 1, and retry
                    ' 6 uses the saved ones.
                    If c2 < bbc(gr) Then
                        k2 = byl
                        ggmin(gr) = Len(poziomy(gr, Ver(gr, k2))) / 2
                        abc(gr) = Ver(gr, k2)

                    ElseIf c2 < 2 * bbc(gr) Then
                        ggmin(gr) = Len(poziomy(gr, CByte(2 * bbc(gr) - c2))) / 2
                        abc(gr) = 2 * bbc(gr) - c2

                    ElseIf c2 = 2 * bbc(gr) Then
                        ggmin(gr) = szerZap(gr)
                        abc(gr) = abcZap(gr)

                    Else
                        ' Reached on the retry after the budget is spent. From then on c2 exceeds
                        ' 2 * bbc, so no further clash restarts the layout.
                        MsgBox("Przekaż dane horoskopowe autorom programu w celu poprawy algorytmu pozycjonowania planet grafu", MsgBoxStyle.Exclamation, "Pozycjonowanie planet grafu dyspozytorów")
                    End If

                    o = 0
                    p = 0

                    For i = 1 To 12
                        If b(i) = gr And Ver(gr, i) = abc(gr) Then
                            If korzen(i) = korzenie(1) Then
                                o = o + 1
                            ElseIf korzen(i) = korzenie(2) Then
                                p = p + 1
                            End If
                        End If
                    Next i
                End If

                ' Fills the start row abc slot by slot from the left, with lk2 as the slot
                ' counter. Each slot takes the first unplaced body that belongs to the current
                ' root and sits one level below a ruler with more than lk1 subjects. Failing that,
                ' it takes a top-row member of a same-level pair, or a self-ruled body.
                lk2 = 0

                Do
                    lk1 = 0
                    zet = 0

                    For i = 1 To ggmin(gr)
                        wyraz1 = Mid(poziomy(gr, abc(gr)), 2 * i - 1, 2)
                        l2 = CShort(wyraz1)
                        ' The root index 1 - (lk2 >= o And korzenie(2) > 0) becomes 2 once o picks
                        ' have been made. With o = 3, the first three picks come from the first
                        ' root and the fourth from the second.
                        If a(l2) = 0 And korzen(l2) = korzenie(1 - (lk2 >= o And korzenie(2) > 0)) _
                          And u(wla(l2)) > lk1 And Ver(gr, l2) = Ver(gr, wla(l2)) + 1 Then
                            lk1 = u(wla(l2))
                            l0 = l2
                            Exit For
                        ElseIf a(l2) = 0 And c(l2) = 2 And c(wla(l2)) = 2 And Ver(gr, l2) = 1 Then
                            lk1 = 2
                            l0 = l2
                            Exit For
                        ElseIf a(l2) = 0 And l2 = wla(l2) Then
                            lk1 = 1
                            l0 = l2
                            Exit For
                        End If
                    Next i

                    lk2 = lk2 + 1
                    ' A pair member with subjects on both sides advances two slots per step. Other
                    ' bodies take slot lk2 at skok * (startX + lk2), shifted by half the unused
                    ' width szerZap - ggmin in skok units.
                    If c(l0) = 2 And (u(wla(l0)) > 1 And u(l0) > 0 Or u(l0) > 1 And u(wla(l0)) > 0) Then
                        wspx(gr, l0) = (szerZap(gr) - ggmin(gr)) / 2 + skok * (startX(gr) + 2 * lk2 - 1.5)
                    Else
                        wspx(gr, l0) = skok * (szerZap(gr) - ggmin(gr)) / 2 + skok * (startX(gr) + lk2)
                    End If
                    k2 = l0
                    SprawdzMiejsce(gr)

                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                        GoTo ponow
                    End If

                    a(l0) = 1
                    zet = zet + wspx(gr, l0)

                    ' When l0's ruler has several subjects, its siblings, or on row 1 the other
                    ' member of a same-level pair, take the following slots. zet sums their x
                    ' positions.
                    If lk1 > 1 Then
                        For i = 1 To ggmin(gr)
                            wyraz1 = Mid(poziomy(gr, abc(gr)), 2 * i - 1, 2)
                            l2 = CShort(wyraz1)
                            If l2 <> l0 And a(l2) = 0 And wla(l2) = wla(l0) And Ver(gr, l2) = Ver(gr, wla(l2)) + 1 Then
                                lk2 = lk2 + 1
                                wspx(gr, l2) = skok * (szerZap(gr) - ggmin(gr)) / 2 + skok * (startX(gr) + lk2)
                                zet = zet + wspx(gr, l2)
                                k2 = l2
                                SprawdzMiejsce(gr)

                                If byl > 0 And c2 <= 2 * bbc(gr) Then
                                    GoTo ponow
                                End If

                                a(l2) = 1
                            ElseIf c(l2) = 2 And c(l0) = 2 And l0 <> l2 And abc(gr) = 1 Then
                                lk2 = lk2 + 1
                                If u(l2) > 1 And u(l0) > 0 Or u(l0) > 1 And u(l2) > 0 Then
                                    wspx(gr, l2) = (szerZap(gr) - ggmin(gr)) / 2 + skok * (startX(gr) + 2 * lk2 - 1.5)
                                Else
                                    wspx(gr, l2) = (szerZap(gr) - ggmin(gr)) / 2 + skok * (startX(gr) + lk2)
                                End If
                                zet = zet + wspx(gr, l2)
                                k2 = l2
                                SprawdzMiejsce(gr)

                                If byl > 0 And c2 <= 2 * bbc(gr) Then
                                    GoTo ponow
                                End If

                                a(l2) = 1
                            End If
                        Next i
                    End If

                    ' The ruler one level up goes at the mean x of the subjects placed here. u -
                    ' (u = 0) divides by 1 when u is 0. Subjects at 20 and 30 with u = 2 give 25.
                    If a(wla(l0)) = 0 And Ver(gr, l0) = Ver(gr, wla(l0)) + 1 Then
                        wspx(gr, wla(l0)) = zet / (u(wla(l0)) - (u(wla(l0)) = 0))
                        k2 = wla(l0)
                        SprawdzMiejsce(gr)

                        If byl > 0 And c2 <= 2 * bbc(gr) Then
                            GoTo ponow
                        End If

                        a(wla(l0)) = 1
                    End If

                Loop While lk2 <> ggmin(gr)

                ' Repeats five passes until k1 equals the component's body count. Each pass places
                ' what it can from bodies already placed, and any clash jumps back to ponow.
                Do
                    If k1 < liczbaPla(p1, gr) Then
                        ' Pass 1, downward from the start row: under a placed body with exactly
                        ' one subject, that subject goes straight below it while done for the row
                        ' below is less than that row's body count.
                        For ia = abc(gr) To bbc(gr)
                            For i = 1 To Len(poziomy(gr, ia)) / 2
                                wyraz = Mid(poziomy(gr, ia), 2 * i - 1, 2)
                                l0 = CShort(wyraz)
                                If a(l0) = 1 And u(l0) = 1 Then
                                    If done(gr, ia + 1) < Len(poziomy(gr, ia + 1)) / 2 Then
                                        For ib = 1 To Len(poziomy(gr, ia + 1)) / 2
                                            wyraz1 = Mid(poziomy(gr, ia + 1), 2 * ib - 1, 2)
                                            l2 = CShort(wyraz1)
                                            If wla(l2) = l0 And Ver(gr, l2) = Ver(gr, l0) + 1 Then
                                                wspx(gr, l2) = wspx(gr, l0)
                                                k2 = l2
                                                SprawdzMiejsce(gr)

                                                If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                    GoTo ponow
                                                End If

                                                a(l2) = 1
                                            End If
                                        Next ib
                                    End If
                                End If
                            Next i
                        Next ia
                    End If

                    If k1 < liczbaPla(p1, gr) Then
                        ' Pass 2, upward: a ruler with a single subject goes straight above it.
                        For pz = abc(gr) To 2 Step -1
                            For i = 1 To Len(poziomy(gr, pz)) / 2
                                wyraz = Mid(poziomy(gr, pz), 2 * i - 1, 2)
                                l0 = CShort(wyraz)
                                If u(wla(l0)) = 1 And a(wla(l0)) = 0 And a(l0) = 1 Then
                                    If done(gr, pz - 1) < Len(poziomy(gr, pz - 1)) / 2 Then
                                        For ib = 1 To Len(poziomy(gr, pz - 1)) / 2
                                            wyraz1 = Mid(poziomy(gr, pz - 1), 2 * ib - 1, 2)
                                            l1 = CShort(wyraz1)
                                            If wla(l0) = l1 And a(l1) = 0 Then
                                                wspx(gr, l1) = wspx(gr, l0)
                                                k2 = l1
                                                SprawdzMiejsce(gr)

                                                If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                    GoTo ponow
                                                End If

                                                a(l1) = 1
                                            End If
                                        Next ib
                                    End If
                                End If
                            Next i
                        Next pz
                    End If

                    If k1 < liczbaPla(p1, gr) Then
                        ' Pass 3, upward: for an unplaced ruler l1 of a placed body l0, lk2 and
                        ' zet count and sum its placed subjects. Its remaining subjects are placed
                        ' on l0's row, and l1 then goes at their mean.
                        For pz1 = abc(gr) To 2 Step -1
                            For i = 1 To Len(poziomy(gr, pz1)) / 2
                                wyraz1 = Mid(poziomy(gr, pz1), 2 * i - 1, 2)
                                l0 = CShort(wyraz1)
                                If a(l0) = 1 And a(wla(l0)) = 0 And done(gr, pz1 - 1) < Len(poziomy(gr, pz1 - 1)) / 2 Then
                                    l1 = wla(l0)
                                    zet = 0
                                    lk2 = 0
                                    For ib = 1 To Len(poziomy(gr, pz1)) / 2
                                        wyraz1 = Mid(poziomy(gr, pz1), 2 * ib - 1, 2)
                                        l2 = CShort(wyraz1)
                                        If wla(l2) = l1 And a(l2) = 1 Then
                                            lk2 = lk2 + 1
                                            zet = zet + wspx(gr, l2)
                                        End If
                                    Next ib

                                    ' lewo and prawo become the free distance from l0 to the
                                    ' nearest placed body on either side, starting from the
                                    ' component's edges. gwid1 and gwid2 end as the outermost
                                    ' placed sibling positions.
                                    Do While lk2 < u(l1)
                                        lewo = wspx(gr, l0) - startX(gr) * skok
                                        prawo = startX(gr) * skok + (szerZap(gr) + 1) * skok - wspx(gr, l0)
                                        gwid1 = wspx(gr, l0)
                                        gwid2 = wspx(gr, l0)

                                        For ib = 1 To Len(poziomy(gr, pz1)) / 2
                                            wyraz1 = Mid(poziomy(gr, pz1), 2 * ib - 1, 2)
                                            l2 = CShort(wyraz1)

                                            If l2 <> l0 And a(l2) = 1 Then
                                                If wla(l0) = l1 Then
                                                    If wspx(gr, l2) < gwid1 Then
                                                        gwid1 = wspx(gr, l2)
                                                    ElseIf wspx(gr, l2) > gwid2 Then
                                                        gwid2 = wspx(gr, l2)
                                                    End If
                                                ElseIf wspx(gr, l2) < wspx(gr, l0) Then
                                                    gwid1 = 0
                                                ElseIf wspx(gr, l2) > gwid2 Then
                                                    gwid2 = 0
                                                End If

                                                If wspx(gr, l2) < wspx(gr, l0) And wspx(gr, l0) - wspx(gr, l2) < lewo Then
                                                    lewo = wspx(gr, l0) - wspx(gr, l2)
                                                ElseIf wspx(gr, l2) > wspx(gr, l0) And wspx(gr, l2) - wspx(gr, l0) < prawo Then
                                                    prawo = wspx(gr, l2) - wspx(gr, l0)
                                                End If
                                            End If
                                        Next ib

                                        ddde = 91
                                        z3 = 91
                                        z4 = 0
                                        z5 = 0

                                        ' With two or more siblings placed and more to come, z3
                                        ' and z4 are the leftmost and rightmost sibling x. If
                                        ' exactly two are placed, more than skok + 3 apart, the
                                        ' rest are spaced evenly between them: z3 = 10, z4 = 40
                                        ' and two left give 20 and 30.
                                        If lk2 > 1 And u(l1) - lk2 >= 1 Then
                                            For o = 1 To Len(poziomy(gr, pz1)) / 2
                                                wyraz1 = Mid(poziomy(gr, pz1), 2 * o - 1, 2)
                                                tutormin = CInt(wyraz1)
                                                If wspx(gr, tutormin) < z3 And a(tutormin) = 1 And wla(tutormin) = l1 Then
                                                    z3 = wspx(gr, tutormin)
                                                    ik = tutormin
                                                    wyraz = Mid(ng, 2 * ik + 1, 2)
                                                End If

                                                If wspx(gr, tutormin) > z4 And a(tutormin) = 1 And wla(tutormin) = l1 Then
                                                    z4 = wspx(gr, tutormin)
                                                    jk = tutormin
                                                End If
                                            Next o

                                            If lk2 = 2 And z4 - z3 > skok + 3 Then
                                                ddde = z4 - z3
                                                jk = 0
                                                For p = 1 To Len(poziomy(gr, pz1)) / 2
                                                    wyraz1 = Mid(poziomy(gr, pz1), 2 * p - 1, 2)
                                                    l2 = CShort(wyraz1)
                                                    If a(l2) = 0 And wla(l2) = l1 Then
                                                        jk = jk + 1
                                                        wspx(gr, l2) = z3 + jk * ddde / (u(l1) - lk2 + 1)
                                                        zet = zet + wspx(gr, l2)
                                                        k2 = l2
                                                        SprawdzMiejsce(gr)

                                                        If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                            lk2 = lk2 + jk
                                                            GoTo ponow
                                                        End If

                                                        a(l2) = 1
                                                    End If
                                                Next p
                                                lk2 = lk2 + jk
                                            Else
                                                ' Otherwise the placed siblings are chained left to
                                                ' right into wyraz by repeatedly taking the nearest
                                                ' one to the right. The smallest gap (ddde) and the
                                                ' widest gap (z5, with its left end jk) are then
                                                ' found.
                                                For o = 1 To lk2 - 1
                                                    ddde = wspx(gr, jk) - wspx(gr, ik)
                                                    For p = 1 To Len(poziomy(gr, pz1)) / 2
                                                        wyraz1 = Mid(poziomy(gr, pz1), 2 * p - 1, 2)
                                                        tutormin = CInt(wyraz1)
                                                        If a(tutormin) = 1 And wla(tutormin) = l1 Then
                                                            If wspx(gr, tutormin) > wspx(gr, ik) And wspx(gr, tutormin) - wspx(gr, ik) <= ddde Then
                                                                ddde = wspx(gr, tutormin) - wspx(gr, ik)
                                                                sasiad = tutormin
                                                            End If
                                                        End If
                                                    Next p
                                                    ik = sasiad
                                                    wyraz = wyraz & Mid(ng, 2 * ik + 1, 2)
                                                Next o

                                                ddde = z4 - z3
                                                For o = 2 To lk2
                                                    wyraz1 = Mid(wyraz, 2 * o - 3, 2)
                                                    tutormin = CInt(wyraz1)
                                                    wyraz1 = Mid(wyraz, 2 * o - 1, 2)
                                                    sasiad = CInt(wyraz1)
                                                    If wspx(gr, sasiad) - wspx(gr, tutormin) < ddde Then
                                                        ddde = wspx(gr, sasiad) - wspx(gr, tutormin)
                                                        ik = tutormin
                                                    End If
                                                    If wspx(gr, sasiad) - wspx(gr, tutormin) > z5 Then
                                                        z5 = wspx(gr, sasiad) - wspx(gr, tutormin)
                                                        jk = tutormin
                                                    End If
                                                Next o

                                                ' If the widest gap is at least twice the smallest,
                                                ' z5 becomes the point one smallest gap right of jk,
                                                ' and the next sibling goes there. Gaps of 10 and 25
                                                ' after x = 30 put it at 40; otherwise z5 is 0.
                                                If z5 >= 2 * ddde Then
                                                    z5 = wspx(gr, jk) + ddde
                                                Else
                                                    z5 = 0
                                                End If

                                            End If

                                        End If

                                        ' Rules for each remaining sibling, in this order: the
                                        ' point z5; two skok toward the roomier side when there is
                                        ' plenty of room and l2 or l0 has subjects; one skok
                                        ' toward the roomier side; beyond the outer sibling when
                                        ' one side is exactly skok; the middle of the free span
                                        ' for the last sibling; or all remaining siblings spread
                                        ' evenly over the free span.
                                        For ib = 1 To Len(poziomy(gr, pz1)) / 2
                                            wyraz1 = Mid(poziomy(gr, pz1), 2 * ib - 1, 2)
                                            l2 = CShort(wyraz1)
                                            If wla(l2) = l1 And a(l2) = 0 Then
                                                If z5 > 0 Then
                                                    wspx(gr, l2) = z5
                                                    zet = zet + wspx(gr, l2)
                                                    k2 = l2
                                                    SprawdzMiejsce(gr)

                                                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                        GoTo ponow
                                                    End If

                                                    a(l2) = 1
                                                    lk2 = lk2 + 1
                                                ElseIf (lewo > 2 * skok + 3 Or prawo > skok + 3) And (u(l2) > 1 And u(l0) > 0 Or u(l0) > 1 And u(l2) > 0) Then
                                                    ' With (lewo >= prawo) True, -1 times 2 * skok moves
                                                    ' the sibling left, toward the side with at least as
                                                    ' much room. Otherwise the second term moves it
                                                    ' right.
                                                    wspx(gr, l2) = wspx(gr, l0) + 2 * skok * (lewo >= prawo) - 2 * skok * (prawo > lewo)
                                                    zet = zet + wspx(gr, l2)
                                                    k2 = l2
                                                    SprawdzMiejsce(gr)

                                                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                        GoTo ponow
                                                    End If

                                                    a(l2) = 1
                                                    lk2 = lk2 + 1
                                                ElseIf lewo > skok + 3 Or prawo > skok + 3 Then
                                                    wspx(gr, l2) = wspx(gr, l0) + skok * (lewo >= prawo) - skok * (prawo > lewo)
                                                    zet = zet + wspx(gr, l2)
                                                    k2 = l2
                                                    SprawdzMiejsce(gr)

                                                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                        GoTo ponow
                                                    End If

                                                    a(l2) = 1
                                                    lk2 = lk2 + 1
                                                ElseIf lewo = skok Or prawo = skok Then
                                                    ' The sibling goes one skok beyond the outer sibling
                                                    ' on the side with more space to the component edge.
                                                    ' This happens only where that outer sibling lies
                                                    ' more than skok + 3 from l0.
                                                    If gwid1 <= wspx(gr, l0) - skok - 3 And gwid1 > 0 Or gwid2 >= wspx(gr, l0) + skok + 3 And gwid2 > 0 Then
                                                        If gwid1 - skok * startX(gr) >= skok * (startX(gr) + ggmin(gr) + 1) - gwid2 Then
                                                            wspx(gr, l2) = gwid1 - skok
                                                        Else
                                                            wspx(gr, l2) = gwid2 + skok
                                                        End If

                                                        zet = zet + wspx(gr, l2)
                                                        k2 = l2
                                                        SprawdzMiejsce(gr)

                                                        If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                            GoTo ponow
                                                        End If

                                                        a(l2) = 1
                                                        lk2 = lk2 + 1
                                                    End If
                                                ElseIf lk2 = u(l1) - 1 Then
                                                    ' The last sibling goes midway in the free span:
                                                    ' with lewo 10 and prawo 30 it lands 10 right of l0.
                                                    wspx(gr, l2) = wspx(gr, l0) + (prawo - lewo) / 2
                                                    zet = zet + wspx(gr, l2)
                                                    k2 = l2
                                                    SprawdzMiejsce(gr)

                                                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                        GoTo ponow
                                                    End If

                                                    a(l2) = 1
                                                    lk2 = lk2 + 1
                                                Else
                                                    jk = 0
                                                    For i3 = 1 To Len(poziomy(gr, pz1)) / 2
                                                        wyraz1 = Mid(poziomy(gr, pz1), 2 * i3 - 1, 2)
                                                        l2 = CShort(wyraz1)
                                                        If wla(l2) = l1 And a(l2) = 0 Then
                                                            jk = jk + 1
                                                            ' Even spacing: with l0 at 50, lewo = prawo = 15 and
                                                            ' two siblings left, the span 35 to 65 is cut into
                                                            ' thirds, giving 45 and 55.
                                                            wspx(gr, l2) = wspx(gr, l0) - lewo _
                                                              + jk * (prawo + lewo) / (u(l1) - lk2 + 1)
                                                            zet = zet + wspx(gr, l2)
                                                            k2 = l2
                                                            SprawdzMiejsce(gr)

                                                            If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                                GoTo ponow
                                                            End If

                                                            a(l2) = 1
                                                            lk2 = lk2 + 1
                                                        End If
                                                    Next i3
                                                End If
                                            End If
                                        Next ib
                                    Loop

                                    ' The ruler goes at the mean of all u(l1) subjects, now that
                                    ' they are all placed.
                                    wspx(gr, l1) = zet / u(l1)
                                    k2 = l1
                                    SprawdzMiejsce(gr)

                                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                                        GoTo ponow
                                    End If

                                    a(l1) = 1

                                    ' When l1 is half of a same-level pair whose other half is
                                    ' unplaced, that partner goes on l1's row. If all its own
                                    ' subjects are placed (jest = 2), it goes at their mean.
                                    ' Otherwise it goes ddde toward the roomier side, and a
                                    ' partner with no subjects goes one skok aside.
                                    If c(l1) = 2 And c(wla(l1)) = 2 And a(wla(l1)) = 0 Then
                                        lewo = wspx(gr, l1) - startX(gr) * skok
                                        prawo = startX(gr) * skok + (szerZap(gr) + 1) * skok - wspx(gr, l1)
                                        l2 = wla(l1)
                                        If u(l2) > 0 And ileKorzen(l2) < 3 Then
                                            For ib = 1 To Len(poziomy(gr, pz1 - 1)) / 2
                                                wyraz1 = Mid(poziomy(gr, pz1 - 1), 2 * ib - 1, 2)
                                                l2 = CShort(wyraz1)
                                                jest = 0
                                                If l2 <> l1 And a(l1) = 1 And a(l2) = 0 And c(l2) = 2 And wla(l2) = l1 And wla(l1) = l2 Then
                                                    If u(l2) > 1 And u(l1) > 0 Or u(l1) > 1 And u(l2) > 0 Then
                                                        jest = 1
                                                        zet = 0
                                                        For i3 = 1 To 12
                                                            If wla(i3) = l2 And i3 <> l1 Then
                                                                If a(i3) = 1 Then
                                                                    jest = 2
                                                                    zet = zet + wspx(gr, i3)
                                                                Else
                                                                    jest = 1
                                                                    Exit For
                                                                End If
                                                            End If
                                                        Next i3
                                                    ElseIf u(l2) = 1 Then
                                                        For i3 = 1 To 12
                                                            If wla(i3) = l2 And i3 <> l1 And u(i3) > 0 Then
                                                                jest = 1
                                                                Exit For
                                                            End If
                                                        Next i3
                                                    End If

                                                    If jest = 2 Then
                                                        wspx(gr, l2) = zet / u(l2)
                                                    Else
                                                        If lewo > skok + 3 Or prawo > skok + 3 Then
                                                            ' ddde is 2 * skok when jest = 1 and either side has
                                                            ' at least 2 * skok, since skok * (-1) * (-1) adds a
                                                            ' second skok. Otherwise it is skok, or the larger
                                                            ' free distance when neither side has more than skok
                                                            ' + 3.
                                                            ddde = skok + skok * (lewo >= 2 * skok Or prawo >= 2 * skok) * (jest = 1)
                                                        ElseIf prawo > lewo Then
                                                            ddde = prawo
                                                        Else
                                                            ddde = lewo
                                                        End If
                                                        wspx(gr, l2) = wspx(gr, l1) + ddde * (lewo >= prawo) - ddde * (prawo > lewo)
                                                    End If

                                                    k2 = l2
                                                    SprawdzMiejsce(gr)

                                                    If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                        GoTo ponow
                                                    End If

                                                    a(l2) = 1
                                                End If
                                            Next ib
                                        ElseIf u(l2) = 0 Then
                                            wspx(gr, l2) = wspx(gr, l1) + skok * (lewo >= prawo) - skok * (prawo > lewo)
                                            k2 = l2
                                            SprawdzMiejsce(gr)

                                            If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                GoTo ponow
                                            End If

                                            a(l2) = 1
                                        End If
                                    End If
                                End If
                            Next i
                        Next pz1
                    End If

                    If k1 < liczbaPla(p1, gr) Then
                        ' Pass 4, downward: subjects of a placed body go into the row below,
                        ' straight under it when it has one. Otherwise they are centred with skok
                        ' spacing when both sides have room, so three subjects land at x - skok, x
                        ' and x + skok. Failing that, they are spread over the smaller free
                        ' distance.
                        For ia = 1 To bbc(gr) - 1
                            For i = 1 To Len(poziomy(gr, ia)) / 2
                                wyraz = Mid(poziomy(gr, ia), 2 * i - 1, 2)
                                l0 = CShort(wyraz)
                                If a(l0) = 1 And done(gr, ia + 1) < Len(poziomy(gr, ia + 1)) / 2 Then
                                    For ib = 1 To Len(poziomy(gr, ia + 1)) / 2
                                        wyraz1 = Mid(poziomy(gr, ia + 1), 2 * ib - 1, 2)
                                        l1 = CShort(wyraz1)
                                        If a(l1) = 0 And wla(l1) = l0 Then
                                            If u(l0) = 1 Then
                                                wspx(gr, l1) = wspx(gr, l0)
                                                k2 = l1
                                                SprawdzMiejsce(gr)

                                                If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                    GoTo ponow
                                                End If

                                                a(l1) = 1
                                            ElseIf u(l0) > 1 Then
                                                lewo = wspx(gr, l0) - startX(gr) * skok
                                                prawo = startX(gr) * skok + (szerZap(gr) + 1) * skok - wspx(gr, l0)

                                                For i1 = 1 To Len(poziomy(gr, ia + 1)) / 2
                                                    wyraz1 = Mid(poziomy(gr, ia + 1), 2 * i1 - 1, 2)
                                                    l2 = CShort(wyraz1)

                                                    If a(l2) = 1 Then
                                                        If Math.Abs(wspx(gr, l0) - wspx(gr, l2)) < lewo Then
                                                            lewo = Math.Abs(wspx(gr, l0) - wspx(gr, l2))
                                                        End If

                                                        If Math.Abs(wspx(gr, l2) - wspx(gr, l0)) < prawo Then
                                                            prawo = Math.Abs(wspx(gr, l2) - wspx(gr, l0))
                                                        End If
                                                    End If
                                                Next i1

                                                sasiad = 0

                                                For i1 = 1 To Len(poziomy(gr, ia + 1)) / 2
                                                    wyraz1 = Mid(poziomy(gr, ia + 1), 2 * i1 - 1, 2)
                                                    l2 = CShort(wyraz1)

                                                    If wla(l2) = l0 Then
                                                        sasiad = sasiad + 1
                                                        If lewo > skok * ((u(l0) + 1) / 2 - 1) + 3.0# And prawo > skok * ((u(l0) + 1) / 2 - 1) + 3.0# Then
                                                            wspx(gr, l2) = wspx(gr, l0) - (u(l0) + 1) / 2 * skok + skok * sasiad
                                                        Else
                                                            ' Booleans select the smaller of lewo and prawo: one
                                                            ' term is the value times -1 and the other is 0, and
                                                            ' Abs removes the sign. Subjects then go at x - (u -
                                                            ' 1)/u * ddde + 2 * ddde/u * (k - 1), so two
                                                            ' subjects with ddde = 10 land at x - 5 and x + 5.
                                                            ddde = Math.Abs(lewo * (lewo <= prawo) + prawo * (prawo < lewo))
                                                            wspx(gr, l2) = wspx(gr, l0) - (u(l0) - 1) / u(l0) * ddde + 2 * ddde / u(l0) * (sasiad - 1)
                                                        End If

                                                        k2 = l2
                                                        SprawdzMiejsce(gr)

                                                        If byl > 0 And c2 <= 2 * bbc(gr) Then
                                                            GoTo ponow
                                                        End If

                                                        a(l2) = 1
                                                    End If
                                                Next i1
                                            End If
                                        End If
                                    Next ib
                                End If
                            Next i
                        Next ia
                    End If

                    ' Pass 5, top row: the other member of a same-level pair whose first member is
                    ' placed goes one skok to its right if it has no subjects or is the second
                    ' root. Otherwise it goes at its single subject's x, or at the mean of its
                    ' subjects once all are placed.
                    If k1 < liczbaPla(p1, gr) Then
                        lk = 1
                        If done(gr, lk) < Len(poziomy(gr, lk)) / 2 Then
                            For i = 1 To Len(poziomy(gr, lk)) / 2
                                wyraz = Mid(poziomy(gr, lk), 2 * i - 1, 2)
                                l0 = CShort(wyraz)
                                If c(l0) = 2 And a(l0) = 1 Then
                                    For i1 = 1 To Len(poziomy(gr, lk)) / 2
                                        wyraz1 = Mid(poziomy(gr, lk), 2 * i1 - 1, 2)
                                        l1 = CShort(wyraz1)
                                        If l1 <> l0 And c(l1) = 2 And wla(l0) = l1 And wla(l1) = l0 And a(l1) = 0 Then
                                            jest = 0
                                            If u(l1) = 0 Or korzenie(2) = l1 Then
                                                jest = 2
                                                zet = wspx(gr, l0) + skok
                                            ElseIf u(l1) = 1 Then
                                                For i2 = 1 To 12
                                                    If wla(i2) = l1 And i2 <> l0 And u(i2) > 0 Then
                                                        If a(i2) = 1 Then
                                                            jest = 2
                                                            zet = wspx(gr, i2)
                                                        Else
                                                            jest = 1
                                                            Exit For
                                                        End If
                                                    End If
                                                Next i2
                                            ElseIf u(l1) > 1 Then
                                                jest = 1
                                                zet = 0
                                                For i2 = 1 To 12
                                                    If wla(i2) = l1 And i2 <> l0 Then
                                                        If a(i2) = 1 Then
                                                            jest = 2
                                                            zet = zet + wspx(gr, i2)
                                                        Else
                                                            jest = 1
                                                            Exit For
                                                        End If
                                                    End If
                                                Next i2
                                            End If
                                            If jest = 2 Then
                                                ' u - (u = 0) divides by 1 when the partner has no
                                                ' subjects, so zet, already x + skok, is used as is.
                                                wspx(gr, l1) = zet / (u(l1) - (u(l1) = 0))
                                                k2 = l1
                                                SprawdzMiejsce(gr)

                                                If byl > 0 And c2 <= 2 * bbc(gr) Then GoTo ponow

                                                a(l1) = 1
                                            End If
                                        End If
                                    Next i1
                                End If
                            Next i
                        End If
                    End If

                Loop While k1 <> liczbaPla(p1, gr)
            End If

            ' kj accumulates the placed counts of the components, and k1 restarts for the next
            ' one.
            kj = kj + k1

            k1 = 0

            If gr = 1 Then
                ' Printed once per chart, before its first component. AktForm is p1 minus a
                ' Boolean, so it is 3 for the second chart when orient is set and drukuj is not,
                ' and p1 otherwise. Form 3 gets a dotted divider.
                AktForm = p1 - (p1 = 2 And orient And Not drukuj)
                hSize(9)
                hName("Arial")
                kredka(16)
                hlocate(1, 1)

                If p1 = 1 Then
                    podglowka(graph)

                    If aw = "e" Then
                        hprint("", graph)
                        hprint("derywacja: dom" + Str(dom), graph)
                    End If
                End If

                hSize(10)
                If AktForm = 3 Then
                    hlindot(22, 18, 22, 500, graph)
                End If

                ' The title column is 30, shifted to 27 when gFlag = 2 and to 31 in mode 1. The
                ' labels then name the rulership mode and whether bodies by sign, bodies by house
                ' or cusps by sign are charted.
                hlocate(1, 30 + 3 * (gFlag = 2) - (iDruk(9) = 1))

                wstawLogo(graph)

                hprint("D Y S P O Z Y T O R Z Y   P L A N E T A R N I", graph)
                hlocate(4, 30 + 3 * (gFlag = 2) - (iDruk(9) = 1))

                If iDruk(9) = 3 Then
                    hprint("Władztwo definiowane", graph)
                ElseIf iDruk(9) = 2 Then
                    hprint("Władztwo pojedyncze", graph)
                ElseIf iDruk(9) = 1 Then
                    hprint("Władztwo podwójne", graph)
                ElseIf iDruk(9) = 0 Then
                    hprint("Władztwo tradycyjne", graph)
                End If

                hlocate(wiersz, kolumna - 1)
                If gFlag = 2 Then
                    hprint(" w/g wierzchołków w znakach", graph)
                ElseIf p1 = 1 Then
                    hprint(" w/g planet w znakach", graph)
                Else
                    hprint(" w/g planet w domach", graph)
                End If

                If ggy(p1) > 0 Then
                    hlocate(1, 72)
                    ' The final dispositor's name is the ggy-th 7-character entry of planetyy: ggy
                    ' = 3 reads characters 15 to 21.
                    hprint("gł.dyspozytor - " & Mid(planetyy, 7 * ggy(p1) - 6, 7), graph)
                End If

                hSize(15)
                hName("Astrolog2")
            End If

            ' Centres the component in its box. gwid1 and gwid2 become the free space left and
            ' right of its bodies, and zet is half their difference. A box from 0 to 40 with
            ' bodies from 5 to 25 has margins 5 and 15, so the shift is 5 and leaves 10 on each
            ' side.
            lewo = 91
            prawo = 0
            gwid1 = startX(gr) * skok
            gwid2 = gwid1 + (szerZap(gr) + 1) * skok

            z3 = 91
            For i = 1 To 12
                If b(i) = gr Then
                    If wspx(gr, i) < lewo Then
                        lewo = wspx(gr, i)
                    End If
                    If wspx(gr, i) > prawo Then
                        prawo = wspx(gr, i)
                    End If
                End If
            Next i

            gwid1 = lewo - gwid1
            gwid2 = gwid2 - prawo
            zet = (gwid2 - gwid1) / 2

            ' Prints each placed body's glyph at its shifted position, a little left and up of its
            ' centre, with body 1 slightly higher. ggp0 and ggq0 are cleared per body before the
            ' arrow offsets below are set.
            For i = 1 To 12
                If b(i) = gr Then
                    barwa2(i)
                    ggp0(i) = 0
                    ggq0(i) = 0
                    wspx(gr, i) = wspx(gr, i) + zet
                    If a(i) > 0 Then
                        hlocate(wspy(gr, i) - 0.4 + 0.2 * (i = 1), wspx(gr, i) - 0.8)
                        hprint(Mid(pla, i, 1), graph)
                    End If
                End If
            Next i

            ' Subjects hung inside the cycle (wew = 1) that reach its lowest row are respread.
            ' maxVer becomes the step (ik3 - 1)/(o + 1) for o such bodies, and levels from the
            ' deepest up to 2 get rows ik3 - step, ik3 - 2 * step and so on. With ik3 = 5 and
            ' three such bodies the step is 1, so the deepest level moves to row 4 and wspy to
            ' krokY * 3.
            If dh(gr) <> "" Then
                o = 0
                p = 0
                ik3 = maxVer
                For i = 1 To 12
                    If b(i) = gr And wew(i) = 1 Then
                        o = o + 1
                        If Ver(gr, i) >= maxVer Then
                            maxVer = Ver(gr, i)
                            p = 1
                        End If
                    End If
                Next i

                If p = 1 Then
                    p = maxVer
                    maxVer = (ik3 - 1) / (o + 1)
                    ij = 0

                    For pz1 = p To 2 Step -1
                        ij = ij + 1
                        For i = 1 To 12
                            If b(i) = gr And wew(i) = 1 And Ver(gr, i) = pz1 Then
                                Ver(gr, i) = CByte(ik3 - ij * maxVer)
                                wspy(gr, i) = krokY * (ik3 - 1) - ij * maxVer * krokY
                                wew(i) = 2
                            End If
                        Next i
                    Next pz1
                End If

                ' Bodies still unplaced are positioned through SprawdzMiejsce and printed. When z3
                ' comes back as 1, their unplaced subjects shift by z5 - z4.
                For i = 1 To 12
                    If b(i) = gr And a(i) = 0 Then
                        k2 = i
                        SprawdzMiejsce(gr)
                        a(i) = 1
                        barwa2(i)
                        hlocate(wspy(gr, i), wspx(gr, i))
                        hprint(Mid(pla, i, 1), graph)
                        If z3 = 1 Then
                            For i1 = 1 To 12
                                If b(i1) = gr And a(i1) = 0 And wla(i1) = i Then
                                    wspx(gr, i1) = wspx(gr, i1) + z5 - z4
                                End If
                            Next i1
                        End If
                    End If
                Next i
            End If

            ' Prepares the cycle's ellipse. mm and srodY are the mean x and y of the members, zet0
            ' the horizontal distance of the rightmost member from mm, and zet the larger vertical
            ' distance of the top or bottom member from srodY. L = 5 or 9 centres vertically on
            ' the rightmost member, and L = 7 centres halfway between top and bottom.
            mm = 0
            lk = 0
            If dh(gr) <> "" Then
                srodY = 0
                zet0 = 0
                gwid1 = 90
                gwid2 = 0
                z3 = 0
                For i = 1 To Len(dh(gr)) / 2
                    ' These assignments store Booleans. Members in the first half of the cycle,
                    ' from position 2, get ggp0 = -1, and those in the second half get ggq0 = -1,
                    ' except inner ones and one end position. The arrow code moves an arrow
                    ' leaving such a member 7 units left or right, or 16 for two positions when L
                    ' = 4 and "n".
                    ggp0(CShort(Mid(dh(gr), 2 * i - 1, 2))) =
                      (i > 1 And i <= Len(dh(gr)) / 4 - 0.5 * (odwrót(gr) = "t") And wew(CShort(Mid(dh(gr), 2 * i - 1, 2))) = 0)
                    ggq0(CShort(Mid(dh(gr), 2 * i - 1, 2))) =
                      (i >= Len(dh(gr)) / 4 + 1 And wew(CShort(Mid(dh(gr), 2 * i - 1, 2))) = 0 _
                        And Not (i = Len(dh(gr)) / 4 + 1 And odwrót(gr) = "t" Or i = Len(dh(gr)) / 2 And odwrót(gr) = "n"))
                    ij = CShort(Mid(dh(gr), 2 * i - 1, 2))
                    If wspx(gr, ij) > zet0 Then
                        zet0 = wspx(gr, ij)
                        z3 = wspy(gr, ij)
                    End If
                    If wspy(gr, ij) < gwid1 Then
                        gwid1 = wspy(gr, ij)
                    End If
                    If wspy(gr, ij) > gwid2 Then
                        gwid2 = wspy(gr, ij)
                    End If
                    mm = mm + wspx(gr, ij)
                    srodY = srodY + wspy(gr, ij)
                    lk = lk + 1
                Next i
                mm = mm / lk
                srodY = srodY / lk
                zet0 = Math.Abs(zet0 - mm)
                If Len(dh(gr)) / 2 = 5 Or Len(dh(gr)) / 2 = 9 Then
                    srodY = z3
                ElseIf Len(dh(gr)) / 2 = 7 Then
                    srodY = (gwid1 + gwid2) / 2
                End If
                gwid1 = Math.Abs(gwid1 - srodY)
                gwid2 = Math.Abs(gwid2 - srodY)
                zet = gwid1
                If gwid2 > zet Then zet = gwid2

                ' Both distances are scaled by 7.03 and 5.585, the factors used for every x and y
                ' passed to the drawing calls.
                zet0 = 7.03 * zet0
                zet = 5.585 * zet
                bm = 0.7

                ' gb0 and gc0 are the horizontal and vertical semi-axes, widened by fixed factors
                ' per length and orientation. For L = 4 "n" with bm = 0.7, 1 - bm^2 = 0.51. Then
                ' zet0 = 50 and zet = 30 give gb0 = Sqrt(2500 + 900/0.51) ≈ 65.3 and gc0 =
                ' Sqrt(900 + 2500 * 0.51) ≈ 46.6. The point (50, 30) lies on that ellipse, since
                ' 2500/4264.7 + 900/2175 = 1.
                If Len(dh(gr)) / 2 = 3 Then
                    gb0 = zet0 * Math.Sqrt(4 / 3)
                    gc0 = zet
                ElseIf Len(dh(gr)) / 2 = 4 Then
                    If odwrót(gr) = "n" Then
                        If zet0 > zet Then
                            gb0 = Math.Sqrt(zet0 * zet0 + zet * zet / (1 - bm * bm))
                            gc0 = Math.Sqrt(zet * zet + zet0 * zet0 * (1 - bm * bm))
                        Else
                            gb0 = Math.Sqrt(zet0 * zet0 + zet * zet * (1 - bm * bm))
                            gc0 = Math.Sqrt(zet * zet + zet0 * zet0 / (1 - bm * bm))
                        End If
                    Else
                        gb0 = zet0
                        gc0 = zet
                    End If
                ElseIf Len(dh(gr)) / 2 = 6 Then
                    If odwrót(gr) = "n" Then
                        gb0 = zet0
                        gc0 = zet * Math.Sqrt(4 / 3)
                    Else
                        gb0 = zet0 * Math.Sqrt(9 / 8)
                        gc0 = zet
                    End If
                ElseIf Len(dh(gr)) / 2 = 8 Then
                    If odwrót(gr) = "n" Then
                        gb0 = zet0 * Math.Sqrt(1 + 3 / 32)
                        gc0 = zet * Math.Sqrt(9 / 8)
                    Else
                        gb0 = zet0
                        gc0 = zet
                    End If
                ElseIf Len(dh(gr)) / 2 = 10 Then
                    If odwrót(gr) = "n" Then
                        gb0 = zet0
                        gc0 = zet * Math.Sqrt(9 / 8)
                    Else
                        gb0 = zet0 * Math.Sqrt(4 / 3)
                        gc0 = zet
                    End If
                ElseIf Len(dh(gr)) / 2 = 12 Then
                    gb0 = zet0
                    gc0 = zet
                End If
            Else
                For i = 1 To 12
                    If b(i) = gr Then
                        mm = mm + wspx(gr, i)
                        lk = lk + 1
                    End If
                Next i
                ' For a tree component, mm is only the mean x of its bodies.
                mm = mm / lk
            End If

            kredka(16)
            ' Draws each body's link to its ruler. It is a straight arrow between adjacent rows,
            ' two horizontal arrows for a same-level pair, a circle for a self-ruled body, and an
            ' arc along the ellipse for a cycle member.
            For i = 1 To 12
                If b(i) = gr Then
                    If Math.Abs(Ver(gr, i) - Ver(gr, wla(i))) = 1 And a(i) = 1 And wla(i) > 0 Then
                        ' Ruler and body positions in drawing units, with the ruler end shifted by
                        ' the cycle flags set above.
                        m0 = 7.03 * wspx(gr, wla(i)) + (7 - 9 * (Len(dh(gr)) / 2 = 4 And odwrót(gr) = "n" And Mid(ng, 2 * wla(i) + 1, 2) = Mid(dh(gr), 3, 2))) * ggp0(wla(i)) - (7 - 9 * (Len(dh(gr)) / 2 = 4 And odwrót(gr) = "n" And Mid(ng, 2 * wla(i) + 1, 2) = Mid(dh(gr), 5, 2))) * ggq0(wla(i))
                        n0 = 5.585 * wspy(gr, wla(i))
                        m9 = 7.03 * wspx(gr, i)
                        n9 = 5.585 * wspy(gr, i)

                        ' The line runs from 20 units past the ruler to 20 units short of the
                        ' body, leaving room for both glyphs. z0 is Atan of dx/dy divided by q,
                        ' and is 0 when both share an x. An arrow leaving a cycle member starts at
                        ' a third of that angle.
                        kaa1 = 20
                        kaa2 = System.Math.Sqrt((m9 - m0) * (m9 - m0) + (n9 - n0) * (n9 - n0)) - 20

                        If wspx(gr, i) = wspx(gr, wla(i)) Then
                            z0 = 0
                        Else
                            z0 = Math.Atan((m0 - m9) / (n0 - n9)) / q
                        End If

                        If a(wla(i)) = 2 Then
                            m3 = m0 + CSng(fnx(kaa1, 180 - z0 / 3))
                            n3 = n0 + CSng(fny(kaa1, 180 - z0 / 3))
                        Else
                            m3 = m0 + CSng(fnx(kaa1, 180 - z0))
                            n3 = n0 + CSng(fny(kaa1, 180 - z0))
                        End If

                        m4 = m0 + CSng(fnx(kaa2, 180 - z0))
                        n4 = n0 + CSng(fny(kaa2, 180 - z0))
                        hline(m3, n3, m4, n4, graph)

                        ' The two 12-unit strokes, 20 either side of -z0 from the end point, form
                        ' the arrowhead at the body.
                        m1 = m4 + CSng(fnx(12, -z0 - 20))
                        n1 = n4 + CSng(fny(12, -z0 - 20))
                        m2 = m4 + CSng(fnx(12, -z0 + 20))
                        n2 = n4 + CSng(fny(12, -z0 + 20))
                        hline(m1, n1, m4, n4, graph)
                        hline(m2, n2, m4, n4, graph)
                    ElseIf Ver(gr, i) = Ver(gr, wla(i)) And (c(i) = 2 And c(wla(i)) = 2) Then
                        ' For a same-level pair, the line is shortened by 20 at both ends. Its
                        ' vertical offset -4 - 8 * (i > wla(i)) is -4 or +4, so the two directions
                        ' of the pair run 8 units apart. The head, at 90 plus or minus 20, sits at
                        ' body i's end.
                        m1 = 7.03 * wspx(gr, i) + 20 * (wspx(gr, i) > wspx(gr, wla(i))) - 20 * (wspx(gr, i) < wspx(gr, wla(i)))
                        n1 = 5.585 * wspy(gr, i) - 4 - 8 * (i > wla(i))
                        m2 = 7.03 * wspx(gr, wla(i)) - 20 * (wspx(gr, i) > wspx(gr, wla(i))) + 20 * (wspx(gr, i) < wspx(gr, wla(i)))
                        n2 = 5.585 * wspy(gr, wla(i)) - 4 - 8 * (i > wla(i))
                        hline(m1, n1, m2, n2, graph)
                        If wspx(gr, i) > wspx(gr, wla(i)) Then
                            z0 = -90
                        Else
                            z0 = 90
                        End If
                        m0 = m1 + CSng(fnx(12, z0 - 20))
                        n0 = n1 + CSng(fny(12, z0 - 20))
                        m9 = m1 + CSng(fnx(12, z0 + 20))
                        n9 = n1 + CSng(fny(12, z0 + 20))
                        hline(m1, n1, m9, n9, graph)
                        hline(m1, n1, m0, n0, graph)
                    ElseIf i = wla(i) Then
                        ' Circle of radius 20 round a self-ruled body, nudged for some bodies:
                        ' +1.5 for body 1, -1 for bodies 8 to 10 and -1.5 for bodies 6 and 11.
                        okrag(7.03 * wspx(gr, i) - 1.5 * (i = 1) + (i > 7 And i < 11) + 1.5 * (i = 6 Or i = 11), 5.585 * wspy(gr, i), 20, atrament, graph)
                    ElseIf a(i) = 2 Then
                        ' For odd cycle lengths the semi-axes are chosen per arc. The choice
                        ' depends on whether the arc's midpoint lies above or below srodY and on
                        ' the orientation.
                        If Len(dh(gr)) / 2 = 5 Then
                            gb0 = zet0
                            If (wspy(gr, i) + wspy(gr, wla(i))) / 2 < srodY Then
                                If odwrót(gr) = "n" Then
                                    gc0 = zet
                                Else
                                    gc0 = zet * Math.Sqrt(4 / 3)
                                End If
                            ElseIf odwrót(gr) = "n" Then
                                gc0 = zet * Math.Sqrt(4 / 3)
                            Else
                                gc0 = zet
                            End If
                        ElseIf Len(dh(gr)) / 2 = 7 Then
                            If (((wspy(gr, i) + wspy(gr, wla(i))) / 2) >= srodY And odwrót(gr) = "t") Or
                              (((wspy(gr, i) + wspy(gr, wla(i))) / 2 <= srodY And odwrót(gr) = "n")) Then
                                gb0 = zet0 * Math.Sqrt(9 / 8)
                                gc0 = zet
                            Else
                                gb0 = zet0 * Math.Sqrt(1 + 3 / 32)
                                gc0 = zet * Math.Sqrt(35 / 27)
                            End If
                        ElseIf Len(dh(gr)) / 2 = 9 Then
                            gb0 = zet0
                            If (((wspy(gr, i) + wspy(gr, wla(i))) / 2) >= srodY And odwrót(gr) = "t") Or
                              (((wspy(gr, i) + wspy(gr, wla(i))) / 2 <= srodY And odwrót(gr) = "n")) Then
                                gc0 = zet
                            Else
                                gc0 = zet * Math.Sqrt(9 / 8)
                            End If
                        ElseIf Len(dh(gr)) / 2 = 11 Then
                            gb0 = zet0
                            If ((wspy(gr, i) + wspy(gr, wla(i))) / 2) >= srodY Then
                                gc0 = zet * Math.Sqrt(3 / 4)
                            Else
                                gc0 = zet * Math.Sqrt(9 / 8)
                            End If
                        End If
                        ' katAlf and katOmg invert the loop's parametrisation x = centre - gb0 cos
                        ' α, y = centre - gc0 sin α, so tan α = y0/x0 * gb0/gc0, divided by q. A
                        ' positive x0 means cos α < 0, so 180 is added (minus 180 times True). The
                        ' result is then brought into 0 to 360. x0 = 0 gives -90 times the sign of
                        ' y0.
                        y0 = 5.585 * (wspy(gr, i) - srodY)
                        x0 = 7.03 * (wspx(gr, i) - mm)

                        If x0 = 0 Then
                            katAlf = -90 * Math.Sign(y0)
                        Else
                            katAlf = Math.Atan(y0 / x0 * gb0 / gc0) / q
                            katAlf = katAlf - 180 * (x0 > 0)
                            katAlf = katAlf - 360 * (Int(katAlf / 360))
                        End If
                        y0 = 5.585 * (wspy(gr, wla(i)) - srodY)
                        x0 = 7.03 * (wspx(gr, wla(i)) - mm)
                        If x0 = 0 Then
                            katOmg = -90 * Math.Sign(y0)
                        Else
                            katOmg = Math.Atan(y0 / x0 * gb0 / gc0) / q
                            katOmg = katOmg - 180 * (x0 > 0)
                            katOmg = katOmg - 360 * (Int(katOmg / 360))
                        End If

                        ' Keeps katAlf no greater than katOmg, so the loop walks one way from the
                        ' body's angle to the ruler's.
                        If katAlf > katOmg Then
                            katAlf = katAlf - 360
                        ElseIf katOmg - katAlf > 360 Then
                            katAlf = katAlf + 360
                        End If

                        byl = 0
                        ' Walks the arc in steps of 1, the For default, and skips points within 20
                        ' units of either glyph. The first visible point, at the body end, gets
                        ' the arrowhead, turned by the tangent angle katSt taken from the ellipse
                        ' slope -gc0 * dx/(gb0 * Sqrt(gb0^2 - dx^2)). The points after it are
                        ' joined by segments.
                        For alfa = katAlf To katOmg
                            xx8 = 7.03 * mm - gb0 * Math.Cos(alfa * q)
                            yy8 = 5.585 * srodY - gc0 * Math.Sin(alfa * q)
                            x3 = Math.Sqrt((7.03 * wspx(gr, i) - xx8) * (7.03 * wspx(gr, i) - xx8) + (5.585 * wspy(gr, i) - yy8) * (5.585 * wspy(gr, i) - yy8))
                            y3 = Math.Sqrt((7.03 * wspx(gr, wla(i)) - xx8) * (7.03 * wspx(gr, wla(i)) - xx8) + (5.585 * wspy(gr, wla(i)) - yy8) * (5.585 * wspy(gr, wla(i)) - yy8))
                            If x3 > 20 And y3 > 20 Then
                                If byl = 0 Then
                                    katSt = -gc0 * (xx8 - 7.03 * mm) / gb0 / Math.Sqrt(gb0 * gb0 - (xx8 - 7.03 * mm) * (xx8 - 7.03 * mm))
                                    katSt = Math.Atan(katSt) / q
                                    x3 = xx8
                                    y3 = yy8

                                    ' The quadrant of the first visible point relative to the
                                    ' centre picks the side on which the two strokes open, 15 and
                                    ' 20 degrees around the tangent.
                                    If xx8 - 7.03 * mm <= 0 And yy8 - 5.585 * srodY <= 0 Then
                                        m1 = x3 + CSng(fnx(12, 90 - katSt - 15))
                                        n1 = y3 + CSng(fny(12, 90 - katSt - 15))
                                        m2 = x3 + CSng(fnx(12, 90 - katSt + 20))
                                        n2 = y3 + CSng(fny(12, 90 - katSt + 20))
                                    ElseIf xx8 - 7.03 * mm > 0 And yy8 - 5.585 * srodY <= 0 Then
                                        m1 = x3 + CSng(fnx(12, 90 - katSt - 15))
                                        n1 = y3 + CSng(fny(12, 90 - katSt - 15))
                                        m2 = x3 + CSng(fnx(12, 90 - katSt + 20))
                                        n2 = y3 + CSng(fny(12, 90 - katSt + 20))
                                    ElseIf xx8 - 7.03 * mm > 0 And yy8 - 5.585 * srodY > 0 Then
                                        m1 = x3 + CSng(fnx(12, katSt - 90 - 15))
                                        n1 = y3 + CSng(fny(12, katSt - 90 - 15))
                                        m2 = x3 + CSng(fnx(12, katSt - 90 + 20))
                                        n2 = y3 + CSng(fny(12, katSt - 90 + 20))
                                    Else
                                        m1 = x3 + CSng(fnx(12, katSt - 90 - 15))
                                        n1 = y3 + CSng(fny(12, katSt - 90 - 15))
                                        m2 = x3 + CSng(fnx(12, katSt - 90 + 20))
                                        n2 = y3 + CSng(fny(12, katSt - 90 + 20))
                                    End If
                                    hline(m1, n1, x3, y3, graph)
                                    hline(m2, n2, x3, y3, graph)
                                    byl = 1
                                End If

                                If alfa = katAlf Then
                                    okrag(xx8, yy8, 0.3, atrament, graph)
                                    m1 = xx8
                                    n1 = yy8
                                Else
                                    hline(m1, n1, xx8, yy8, graph)
                                    m1 = xx8
                                    n1 = yy8
                                End If
                            End If
                        Next alfa
                    End If
                End If
            Next i
        Next gr
    Next p1

    ' Restores ds from wynik, undoing the clearing at the start, and the requested mode together
    ' with its rulership data. gFlag returns to 1, so a gFlag = 2 request lasts one call.
    For i = 1 To 12
        ds(1, i) = wynik(1, i)
        ds(2, i) = wynik(2, i)
    Next i

    If iDruk12 <> iDruk(9) Then
        iDruk(9) = iDruk12
        WczytajWladztwo()
    End If
    gFlag = 1
End Sub

End Module
