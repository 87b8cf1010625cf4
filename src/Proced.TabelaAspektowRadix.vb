' Draws a triangular aspect grid onto a Graphics surface, with one body per row and a column for
' each earlier body. It first works out `s`, the number of grid slots dropped for the current mode
' `lw` and options. From `s` it derives the cell size `ow` and the layout offsets. It then walks
' body pairs and prints each aspect glyph and number from `av`, `ay` and `gr`, tallying aspect
' codes 1–7 in `ha` before calling `ileasp`. It finishes by drawing the staircase of grid lines.
Partial Module Proced
    Public Sub tabelar(ByVal graph As Graphics)
        Dim i, j, s As Integer
        Dim a As Single
        Dim b As Integer
        Dim a1 As Byte
        ' Resets the per-aspect tally so that only the aspects drawn in this call are counted in
        ' `ha`.
        For a1 = 1 To 7
            ha(a1) = 0
        Next
        ' `s` counts the slots removed from the full 17-slot grid, and everything sized below
        ' depends on it.
        Select Case lw
            ' ************************************************************************ return wymiar tabeli
            Case "%"
                ' In "%" mode without `ir1`, three slots are dropped; otherwise the count follows
                ' `ip1`.
                If ir1 = 0 Then
                    s = 3
                Else
                    s = 16 - ip1
                End If
            Case "k"
                s = 0
                ' A boolean is -1 when used as a number, so subtracting each test adds one for
                ' every optional body that is shown and has both `sA` and `sB` below 1000, and
                ' only when both years lie in -1..2499.
                If yy1 >= -1 And yy1 < 2500 And yy2 >= -1 And yy2 < 2500 Then s = -(wysCer And sA(6) < 1000 And sB(6) < 1000) - (wysEri And sA(12) < 1000 And sB(12) < 1000) - (wysChi And sA(17) < 1000 And sB(17) < 1000)
                s = s - (wysCzK And sA(16) < 1000 And sB(16) < 1000) - (wysVtx And sA(19) < 1000 And sB(19) < 1000) - (wysPkt And sA(20) < 1000 And sB(20) < 1000)
                s = 4 - s
                If i > 4 Then s = 4
                ' Subtracting the boolean drops one more slot when either `yyA` or `yyB` falls
                ' outside -1..2499.
                s = s - (yyA < -1 Or yyA >= 2500 Or yyB < -1 Or yyB >= 2500)
            Case Else
                s = 0
                If wysCer And (yy1 > -2 And yy1 < 2500) Then s = s + 1
                If wysEri And (yy1 > -2 And yy1 < 2500) Then s = s + 1
                If wysCzK Then s = s + 1
                If wysChi And (yy1 > -2 And yy1 < 2500) Then s = s + 1
                If wysPkt And bezdom1 <> "t" Then s = s + 1
                If wysVtx And bezdom1 <> "t" Then s = s + 1
                s = 4 - s
                If i > 4 Then s = 4
                s = s - (yy1 < -1 Or yy1 >= 2500)
                ' When `bezdom1` is "t", two more slots are dropped.
                If bezdom1 = "t" Then s = s + 2
        End Select
        ' With house points the grid has 21 slots over 105 units instead of 17 over 85. For
        ' example, `s` = 4 without houses gives `ow` = 85/13 ≈ 6.54.
        If aspdom = False Or bezdom = "t" Then
            ow = 85 / (17 - s)
        Else
            ow = 105 / (21 - s)
        End If
        Dim e1, e As Single
        Dim a2 As Integer
        Dim a3 As Single
        Dim b1 As Single
        Dim b2 As Integer
        Dim b3 As Single
        Dim kol As Single
        If lw = "k" Then
            a2 = 72
            b1 = 0.2
            b2 = -66
        Else
            ' Each true test adds to the 72 base, because `-9 * True` is +9. For example, `s` = 4
            ' gives `a2` = 90 and `s` = 7 gives 105.
            a2 = 72 - 9 * (s = 1) - 9 * (s = 3) - 18 * (s = 4) - 15 * (s = 5) - 12 * (s = 6) - 33 * (s = 7) - 24 * (s > 7)
            ' With houses, `b1` becomes 12.2 - 16 = -3.8 and `b2` becomes -88, which shifts the
            ' grid to make room for four extra rows.
            b1 = 12.2 + 16 * (aspdom And bezdom <> "t")
            b2 = 0 + 88 * (aspdom And bezdom <> "t")
        End If

        If aspdom = False Or bezdom = "t" Then
            a = (446 - a2) / 17 * ow / 5
            a3 = 7 * ow
        Else
            a = (446 - b2 - a2) / 21 * ow / 5
            a3 = (7 * ow)
        End If

        ' ********************************************************************* D1
        hlocate(b1 + a / 11 + (a2 - 72) / 5.5 + 0.2 + 0.1 * drukuj, a3 / 14 - 2.8 + 2.5 + 0.125 * s)
        hSize(16)
        barwa2(1)
        hName("Astrolog1")
        hprint("!", graph)
        ' ********************************************************************* D1
        b = 0
        li = 0
        lk = 0
        ' The upper bound becomes 24 when house points are included, so indices 21–24 are added.
        For i = 2 To 20 - 4 * (aspdom And bezdom <> "t")
            ' `li` counts skipped rows so that a row's drawn position is `i - 1 - li`. These skip
            ' rules must stay identical to the column rules inside the `j` loop, or rows and
            ' columns will misalign.
            If lw = "%" And (i > 14 _
            Or ir1 = 1 And (i > ip1 + (i = 12) And i < 13 _
            Or i = 6 And ip1 < 12)) Then
                li = li + 1
            ElseIf (i = 6 And Not wysCer) _
            Or (i = 12 And Not wysEri) _
            Or (i = 16 And Not wysCzK) _
            Or (i = 17 And Not wysChi) _
            Or (i = 19 And Not wysVtx) _
            Or (i = 20 And Not wysPkt) Then
                li = li + 1
            ElseIf (i = 6 Or i = 11 Or i = 12 Or i = 17) And lw <> "%" _
                 And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Then
                li = li + 1
            ElseIf lw = "k" And (sA(i) = 1000 Or sB(i) = 1000) Then
                li = li + 1
            ElseIf bezdom1 = "t" And lw <> "h" _
                And (i = 13 _
                Or i = 14 _
                Or i = 19 And wysVtx _
                Or i = 20 And wysPkt _
                Or i > 20 And aspdom) Then
                li = li + 1
            ElseIf i = 18 Then
                li = li + 1
            Else
                b = b + 1
                hlocate(b1 + a / 5.5 * b + (a2 - 72) / 5.5, (a3 - 4) / 14 - 0.5)
                b3 = b1 + a / 5.5 * (b + 0.5) + (a2 - 72) / 5.5
                kol = kolumna
                hName("Astrolog1")
                lj = 0
                ' `lj` ends up as the visible column number. It is incremented first and then
                ' undone for each skipped `j`.
                For j = 1 To i - 1
                    If i > 20 And Not aspdom Then Exit For
                    lj = lj + 1
                    If lw = "%" And (j > 14 _
                    Or ir1 = 1 And (j > ip1 + (j = 12) And j < 13 _
                    Or j = 6 And ip1 < 12)) Then
                        lj = lj - 1
                    ElseIf (j = 6 And Not wysCer) _
                    Or (j = 12 And Not wysEri) _
                    Or (j = 16 And Not wysCzK) _
                    Or (j = 17 And Not wysChi) _
                    Or (j = 19 And Not wysVtx) _
                    Or (j = 20 And Not wysPkt) Then
                        lj = lj - 1
                    ElseIf (j = 6 Or j = 11 Or j = 12 Or j = 17) And lw <> "%" _
                         And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Then
                        lj = lj - 1
                    ElseIf lw = "k" And (sA(j) = 1000 Or sB(j) = 1000) Then
                        lj = lj - 1
                    ElseIf bezdom1 = "t" And lw <> "h" _
                        And (j = 13 _
                        Or j = 14 _
                        Or j = 19 And wysVtx _
                        Or j = 20 And wysPkt _
                        Or j > 20 And aspdom) Then
                        lj = lj - 1
                    ElseIf j = 18 Then
                        lj = lj - 1
                    Else
                        ' Codes 1–7 are counted and printed bold at size 16. Codes 8–15 are
                        ' printed at size 14, slightly lower. Zero or 16 and above leaves the cell
                        ' empty.
                        If av(i, j) > 0 And av(i, j) < 16 Then
                            If av(i, j) < 8 Then
                                ha(av(i, j)) = ha(av(i, j)) + 1
                                hlocate(b3 - 0.3, kol + ow / 8 - ow / (9 - s) / 5)
                                hSize(16)
                                hBold(True)
                            Else
                                hlocate(b3 - 0.2, kol + ow / 8 - ow / (9 - s) / 5 + 0.3)
                                hSize(14)
                            End If
                            ' With `kolAsp` set, the cell background is filled by code group: 1
                            ' yellow, 4/6/7 red, 2/3/5 green, and any other code light gray.
                            ' Otherwise `barwa1` colours the glyph itself.
                            If kolAsp Then
                                e1 = 4 + a3 * (lj - 1)
                                e = b2 + a2 + a * (i - 1 - li)
                                If av(i, j) = 1 Then
                                    barwa = Color.FromArgb(255, 255, 128)
                                ElseIf av(i, j) = 4 Or av(i, j) = 6 Or av(i, j) = 7 Then
                                    barwa = Color.FromArgb(255, 128, 128)
                                ElseIf av(i, j) = 2 Or av(i, j) = 3 Or av(i, j) = 5 Then
                                    barwa = Color.FromArgb(128, 255, 128)
                                Else
                                    barwa = Color.LightGray
                                End If
                                ' The rectangle spans one column width `a3` left of `e1` and one
                                ' row height `a` above `e`, using the visible column `lj` and row
                                ' `i - 1 - li`.
                                hprostokatpelny(e1, e, e1 - a3, e - a, graph)
                                barwa = Color.Black
                            Else
                                barwa1(av(i, j))
                            End If
                            hprint(Mid(kk, av(i, j), 1), graph)
                            hName("Arial")
                            hBold(False)
                            hSize(7.5!)
                            If kolAsp Then barwa = Color.Black Else barwa = atrament
                            hlocate(b3 + 1 - 0.2 * (lw = "k"), kol + 5 * ow / 8 + 0.1 - ow / (9 - s) / 5)
                            hUnder(gr(i, j) = 1)
                            ' `Str` puts a leading space before positive numbers, so one
                            ' right-hand character is the last digit. When `ay` is 10, the length
                            ' becomes 2 and "10" is printed.
                            hprint(Right(Str(ay(i, j)), 1 - (ay(i, j) = 10)), graph)
                            hUnder(False)
                            hName("Astrolog1")
                        End If
                        ' This moves down one cell and re-reads `kolumna`, so the next cell's
                        ' offsets start from the advanced position.
                        hlocate(b3, kol + ow)
                        kol = kolumna
                    End If
                Next j
                ' daj 21/22 odsuniecie do Lilith/oryginalnego na konstelacyjnym
                hlocate(b3 + 0.2 + 0.1 * (i < 13 And drukuj) + 0.2 * ((i = 13 Or i = 14) And drukuj) - 0.4 * (i = 20), kol - 0.4 * (i = 20) + 0.1 * ow + ow * ((i - 21) + 0.05) * (i > 20 And aspdom) - (aspdom And (i = 21 Or i = 22)))
                hSize(16 + 2 * (i > 14))

                barwa2(i)
                ' Indices below 18 take their glyph from the same position in `pla`. Indices 19
                ' and 20 use fixed glyphs only when those points are enabled and `bezdom1` is not
                ' "t".
                If i < 18 Then
                    hName("Astrolog1")
                    hprint(Mid(pla, i, 1), graph)
                ElseIf i = 19 And wysVtx And bezdom1 <> "t" Then
                    hName("Astrolog5")
                    hprint("$", graph)
                ElseIf i = 20 And wysPkt And bezdom1 <> "t" Then
                    hName("Astrolog5")
                    hprint("P", graph)
                ElseIf i > 20 Then
                    hName("Arial")
                    kredka(16)
                    ' House labels map 21→"2", 22→"3", 23→"11" and 24→"12".
                    If i < 23 Then
                        hprint(Trim((i - 19).ToString), graph)
                    Else
                        hprint(Trim((i - 12).ToString), graph)
                    End If
                End If
            End If
        Next
        barwa = atrament
        ileasp(graph)
        ' `b` is the index of the last horizontal line: 17 - `s`, plus 4 when house rows are
        ' present.
        b = 17 - s - 4 * (aspdom And bezdom <> "t")
        For i = 0 To b
            ' Each horizontal line ends one column further right than the one before, which forms
            ' the staircase. The last line, and the last three with house rows, get extra width.
            hline(4, b2 + a2 + a * i, 4 + a3 * (i + 1) + a3 * (i = b) + a3 * (i > b - 4 And (aspdom And bezdom <> "t")) + a3 * (i > b - 3 And (aspdom And bezdom <> "t")) + a3 * (i > b - 2 And (aspdom And bezdom <> "t")), b2 + a2 + a * i, graph)
            ' Vertical lines start at the row above their column. The `i = 0` term cancels the
            ' `-a`, so the first line starts at `b2 + a2`. Every vertical line runs down to the
            ' bottom line at `b2 + a2 + b * a`.
            If i <= 17 - s - (aspdom And bezdom <> "t") Then hline(4 + a3 * i, b2 + a2 + a * (i - 1) - a * (i = 0), 4 + a3 * i, b2 + a2 + b * a, graph)
        Next
    End Sub
End Module
