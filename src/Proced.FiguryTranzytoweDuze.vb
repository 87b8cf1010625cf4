' Searches the transit-to-radix aspect data for multi-planet figures and records each one as a row
' of three parallel module arrays: figpla holds the figure name, figtra the transit planet indices
' and figrad the radix planet indices, each index stored as a two-character field, with lp
' counting the rows. FiguryTranzytoweDuze first prints a header or posts a status line, then
' strips deselected points and planets out of the shared aspect matrices av, avrad and avtra and
' out of the per-code pair lists trasp, so that every later search sees only allowed planets. Each
' figure family is then matched in turn by nested loops over the trasp lists. A family runs in the
' three transit modes of horoskop, or in figuryTranzyt mode when its chkFigura_fig box is set. The
' stella pass must come before the wachlarz pass, because the wachlarz pass widens the stella rows
' already in the arrays.
Partial Module Proced

    ''' <summary>
    ''' Expects trasp(1..18), av, avrad, avtra, s and sA to be filled for the current charts, and
    ''' changes several of them in place. Each trasp(c) is a string of 4-character entries: the
    ''' first two characters are a transit index and the last two a radix index, and each entry
    ''' lists a pair linked by code c. Indices in av are transit/transit, in avrad radix/radix, and
    ''' in avtra transit row with radix column. Results start at row 1, and rows above the final lp
    ''' may still hold data from earlier use.
    ''' </summary>
    Public Sub FiguryTranzytoweDuze(ByVal graph As Drawing.Graphics)
        Dim tabela() As String
        Dim j As Byte, j1 As Byte, j3 As Byte, j4 As Byte
        Dim i2 As Byte = 0, l2 As Byte = 0, m2 As Byte = 0, n2 As Byte = 0, o2 As Byte = 0
        Dim k As Byte, kk As Byte, k3 As Byte, k4 As Byte
        Dim p As Byte = 0, q As Byte = 0, l3 As Byte = 0, o3 As Byte = 0, r3 As Byte = 0
        Dim x As Short, x1 As Short, y As Byte, y1 As Byte
        Dim j2 As Short, j_ As Short, i_ As Short, k_ As Short
        ' Scratch strings for the sorting steps, slots 0 to 1000, matching the 1000-row threshold
        ' used by the growth checks below. Only the stella and sekstyl passes grow it, because
        ' they are the only passes that write tabela(lp).
        ReDim tabela(1000)
        AktForm = 1
        hname("Arial")
        hsize(9)
        lu = 1
        ' Only the three transit modes draw a header on graph. Any other mode, figuryTranzyt
        ' included, posts the current date and the li count to the main form's menu and refreshes
        ' the menu at once. li is only read here; this method never assigns it.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Then
            podglowka(graph)
        Else
            datybiez()
            frmAstrolog.mnuInfo.Text = databiez
            frmAstrolog.mnuCzas.Text = "znalezione figury : " & Str(li)
            frmAstrolog.menuForm.Refresh()
        End If
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Then
            ' Boolean arithmetic picks the column: when orient And Not drukuj is True, VB converts
            ' it to -1, so the column is 34 + 43 = 77; when it is False the column stays 34. The
            ' same rule gives 40 or 83 for the name lines below.
            hlocate(1, 34 - 43 * (orient And Not drukuj))
            wstawLogo(graph)
            hprint("F I G U R Y   T R A N Z Y T O W E", graph)
            hlocate(4, 40 - 43 * (orient And Not drukuj))
            ' One name is printed when osobaA1 is set. Otherwise two names are printed on separate
            ' rows, and the hlocate call re-anchors osobaA3 at row wiersz in the same column as
            ' osobaA2.
            If osobaA1 <> Nothing Then
                hprint(osobaA1, graph)
            Else
                hprint(osobaA2, graph)
                hprint("", graph)
                hlocate(wiersz, 40 - 43 * (orient And Not drukuj))
                hprint(osobaA3, graph)
            End If
        End If
        ' Indices 13 to 18 are optional points switched by four flags: 13 and 14 by figAMC, 15 and
        ' 18 by figWez, 16 by figCzK, 17 by figChi. Zeroing them in avrad in both directions, and
        ' in the radix column of avtra, stops every radix-side matrix test below from matching
        ' them. av is not touched here, so transit-side exclusion comes only from planet selection
        ' further down.
        For x = 1 To 18
            If figAMC = False Then
                avrad(x, 13) = 0 : avrad(x, 14) = 0 : avrad(13, x) = 0 : avrad(14, x) = 0
                avtra(x, 13) = 0 : avtra(x, 14) = 0
            End If
            If figWez = False Then
                avrad(x, 15) = 0 : avrad(x, 18) = 0 : avrad(15, x) = 0 : avrad(18, x) = 0
                avtra(x, 15) = 0 : avtra(x, 18) = 0
            End If
            If figCzK = False Then
                avrad(x, 16) = 0 : avrad(16, x) = 0 : avtra(x, 16) = 0
            End If
            If figChi = False Then
                avrad(x, 17) = 0 : avrad(17, x) = 0 : avtra(x, 17) = 0
            End If
        Next
        ' Rebuilds each trasp list without the entries whose radix field is a switched-off point.
        ' x steps over whole entries: Len / 4 is the entry count, and 4 * x - 1 is where the radix
        ' field starts. Example: a list of length 12 holds three entries whose radix fields start
        ' at 3, 7 and 11. An empty list gives a zero bound, so the body never runs.
        For y = 1 To 18
            wyraz = ""
            For x = 1 To Len(trasp(y)) / 4
                i = Mid$(trasp(y), 4 * x - 1, 2)
                ' Only the radix field is tested here, so a switched-off index can still appear in
                ' the transit field. The transit side is filtered by planet selection in the
                ' second rebuild.
                If (Not figAMC And (i = 13 Or i = 14)) Or (Not figWez And (i = 15 Or i = 18)) Or _
                    (Not figCzK And i = 16) Or (Not figChi And i = 17) Then
                    wyraz = wyraz
                Else
                    wyraz = wyraz & Mid$(trasp(y), 4 * x - 3, 4)
                End If
            Next x
            ' The filtered list replaces the module-level one, so the exclusion persists after
            ' this call and affects any later reader of trasp.
            trasp(y) = wyraz
        Next y
        ' A transit planet that is not selected loses its avtra row and both its av row and its av
        ' column, so it can satisfy no transit-side matrix test below. WybranaPlaneta(1, x)
        ' governs the three transit modes and chkPlaneta_fig(x) governs figuryTranzyt. For any
        ' other horoskop value nothing is cleared.
        For x = 1 To 18
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom") And Not WybranaPlaneta(1, x) Then
                For y = 1 To 18
                    avtra(x, y) = 0 : av(x, y) = 0 : av(y, x) = 0
                Next y
            ElseIf horoskop = "figuryTranzyt" And Not chkPlaneta_fig(x) Then
                For y = 1 To 18
                    avtra(x, y) = 0 : av(x, y) = 0 : av(y, x) = 0
                Next y
            End If
        Next x
        ' Runs after the clearing. Whenever transits 15 and 18 are both selected, they are forced
        ' to code 7 in both directions of av, whatever av held before, so tests such as av(k, y) =
        ' 7 in the bumerang pass can pair them.
        If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom") And WybranaPlaneta(1, 15) And WybranaPlaneta(1, 18) Then
            av(15, 18) = 7 : av(18, 15) = 7
        ElseIf horoskop = "figuryTranzyt" And chkPlaneta_fig(15) And chkPlaneta_fig(18) Then
            av(15, 18) = 7 : av(18, 15) = 7
        End If
        ' The second rebuild filters on the transit field, characters 4 * y - 3 and 4 * y - 2. An
        ' entry is dropped when its transit index exceeds 18 or its transit planet is not
        ' selected. Because the i > 18 branch is tested first, the selection arrays are never
        ' indexed with a larger value.
        For x = 1 To 18
            wyraz = ""
            For y = 1 To Len(trasp(x)) / 4
                i = Mid$(trasp(x), 4 * y - 3, 2)
                If i > 18 Then
                    wyraz = wyraz
                ElseIf (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom") And Not WybranaPlaneta(1, i) Then
                    wyraz = wyraz
                ElseIf horoskop = "figuryTranzyt" And Not chkPlaneta_fig(i) Then
                    wyraz = wyraz
                Else
                    wyraz = wyraz & Mid$(trasp(x), 4 * y - 3, 4)
                End If
            Next y
            trasp(x) = wyraz
        Next x
        ' lp counts result rows. Every pass appends at lp + 1, so rows of different families stay
        ' in the order in which the passes run.
        lp = 0
        ' Stellas are also built when only chkFigura_fig(1) is ticked, because the wachlarz pass
        ' grows its figures from the stella rows. Stellas that were not asked for are removed
        ' after that pass.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And (chkFigura_fig(0) Or _
            chkFigura_fig(1))) Then
            'stella
            If trasp(1) <> "" Then
                ' Each code-1 pair seeds one candidate row, with the transit k and the radix j as
                ' its first members.
                For x = 1 To Len(trasp(1)) / 4
                    lp = lp + 1
                    ' Rows 1 to 1000 are assumed to exist already. From row 1001 on, each new row
                    ' grows the arrays by exactly one slot, and Preserve keeps the earlier rows.
                    ' tabela grows too, because the sort below writes tabela(lp).
                    If lp > 1000 Then ReDim Preserve figtra(lp), figrad(lp), figpla(lp) : ReDim Preserve tabela(lp)
                    ' k and j are Byte, so each two-character field is converted on assignment,
                    ' for example a field reading " 5" becomes 5. A field that is not a number
                    ' from 0 to 255 would raise a conversion error.
                    k = Mid$(trasp(1), 4 * x - 3, 2)
                    j = Mid$(trasp(1), 4 * x - 1, 2)
                    ' Str puts a leading space before a non-negative number, so Right(..., 2)
                    ' gives a fixed two-character field: k = 5 gives " 5" and k = 12 gives "12".
                    ' Every figtra and figrad string is a run of such fields, and later code reads
                    ' it back with Mid(..., 2 * n - 1, 2).
                    figtra(lp) = Right(Str(k), 2)
                    figrad(lp) = Right(Str(j), 2)
                    ' Adds every other radix planet that avrad links to j by code 1. The test j2
                    ' <> j keeps j from being listed twice.
                    For j2 = 1 To 18
                        If j2 <> j And avrad(j2, j) = 1 Then figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                    Next j2
                    ' For each radix member of the row, pulls in the transit planets that avtra
                    ' links to it by code 1. The test j2 <> k skips the seed transit, which is
                    ' already present. The k_ loop looks for j2 among the transit fields already
                    ' collected.
                    For j_ = 1 To Len(figrad(lp)) / 2
                        i = Mid$(figrad(lp), 2 * j_ - 1, 2)
                        For j2 = 1 To 18
                            If j2 <> k And avtra(j2, i) = 1 Then
                                For k_ = 1 To Len(figtra(lp)) / 2
                                    ij = Mid$(figtra(lp), 2 * k_ - 1, 2)
                                    If j2 = ij Then Exit For
                                Next k_
                                ' k_ ends one past the field count only when the search loop ran
                                ' to completion without finding j2. Example: with two transit
                                ' fields and j2 absent, k_ finishes at 3 = 4 / 2 + 1, so j2 is
                                ' appended.
                                If k_ = Len(figtra(lp)) / 2 + 1 Then
                                    figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                End If
                            End If
                        Next j2
                    Next j_
                    ' A stella needs at least three members, counting transit and radix fields
                    ' together. A bare pair (one of each) fails the test, and the row is handed
                    ' back by stepping lp down so the next seed reuses it.
                    If Len(figtra(lp)) / 2 + Len(figrad(lp)) / 2 > 2 Then
                        figpla(lp) = "stella" : tabela(lp) = ""
                        ' Rewrites figrad in ascending order by repeated minimum search. k1 is the
                        ' value emitted last, and each pass takes the smallest index above it,
                        ' starting from the cap 18. Example: fields 9, 3, 12 give the passes 3, 9,
                        ' 12. The fields are distinct by construction, so each pass finds a new
                        ' value, and an 18 in the list is emitted on the last pass because it
                        ' stays the cap.
                        k1 = 0
                        For j_ = 1 To Len(figrad(lp)) / 2
                            k2 = 18
                            For i_ = 1 To Len(figrad(lp)) / 2
                                i = Mid$(figrad(lp), 2 * i_ - 1, 2)
                                If i < k2 And i > k1 Then k2 = i
                            Next i_
                            tabela(lp) = tabela(lp) & Right(Str(k2), 2)
                            k1 = k2
                        Next j_
                        ' tabela(lp) is emptied so that the same slot can collect the sorted
                        ' transit fields. Sorting both strings lets equal sets compare as equal
                        ' strings in the duplicate check below.
                        figrad(lp) = tabela(lp) : tabela(lp) = ""
                        k1 = 0
                        For j_ = 1 To Len(figtra(lp)) / 2
                            k2 = 18
                            For i_ = 1 To Len(figtra(lp)) / 2
                                i = Mid$(figtra(lp), 2 * i_ - 1, 2)
                                If i < k2 And i > k1 Then k2 = i
                            Next i_
                            tabela(lp) = tabela(lp) & Right(Str(k2), 2)
                            k1 = k2
                        Next j_
                        figtra(lp) = tabela(lp)
                    Else
                        ' Hands the row back; the next seed overwrites its figtra and figrad.
                        lp = lp - 1
                    End If
                Next x
            End If
            ' One stella can be seeded from several of its own transit-radix pairs. Once sorted,
            ' those copies have identical figrad and figtra strings, and all but the first copy
            ' are blanked in figpla.
            For x = 1 To lp
                For x1 = x + 1 To lp
                    If figpla(x1) = "" Then Continue For
                    ' The comparison is on whole strings, so two rows match only when both charts
                    ' list exactly the same indices.
                    If figrad(x) = figrad(x1) And figtra(x) = figtra(x1) Then figpla(x1) = ""
                Next x1
            Next x
            ' Packs the surviving rows to the front, keeping their order, and resets lp. Slots
            ' above the new lp keep stale values but are no longer counted.
            x1 = 0
            For x = 1 To lp
                If figpla(x) <> "" Then
                    x1 = x1 + 1
                    figpla(x1) = figpla(x)
                    figrad(x1) = figrad(x)
                    figtra(x1) = figtra(x)
                End If
            Next x
            lp = x1
        End If
        'wachlarz
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(1)) Then
            ' At this point every row is a stella. The pass widens those rows in place and needs
            ' at least one code-7 pair to exist.
            If trasp(7) <> "" And lp > 0 Then
                For x = 1 To lp
                    ' VB reads the For bound once when the loop starts, so radix fields appended
                    ' during this pass are not themselves used as anchors; only the stella's own
                    ' radix members are. Transit members are never anchors.
                    For y = 1 To Len(figrad(x)) / 2
                        ij = Mid$(figrad(x), 2 * y - 1, 2)
                        For j2 = 1 To 18
                            ' Adds each radix planet that avrad links by code 7 to the anchor and
                            ' that is not already in the row, and renames the row wachlarz. The
                            ' new fields are appended unsorted. A row that gains nothing keeps the
                            ' name stella.
                            If avrad(j2, ij) = 7 Then
                                For y1 = 1 To Len(figrad(x)) / 2
                                    ik = Mid$(figrad(x), 2 * y1 - 1, 2)
                                    If ik = j2 Then Exit For
                                Next y1
                                If y1 = Len(figrad(x)) / 2 + 1 Then
                                    figrad(x) = figrad(x) & Right(Str(j2), 2)
                                    figpla(x) = "wachlarz"
                                End If
                            End If
                        Next j2
                        ' Same for transit planets, using avtra(j2, ij) = 7 against the radix
                        ' anchor ij.
                        For j2 = 1 To 18
                            If avtra(j2, ij) = 7 Then
                                For y1 = 1 To Len(figtra(x)) / 2
                                    ik = Mid$(figtra(x), 2 * y1 - 1, 2)
                                    If ik = j2 Then Exit For
                                Next y1
                                If y1 = Len(figtra(x)) / 2 + 1 Then
                                    figtra(x) = figtra(x) & Right(Str(j2), 2)
                                    figpla(x) = "wachlarz"
                                End If
                            End If
                        Next j2
                    Next y
                Next x
            End If
            ' In figuryTranzyt mode without chkFigura_fig(0), the stellas were built only as
            ' seeds. Any row still named stella is blanked and the list is packed; rows that
            ' became wachlarz stay.
            If horoskop = "figuryTranzyt" And Not chkFigura_fig(0) Then
                For x = 1 To lp
                    If figpla(x) = "stella" Then figpla(x) = ""
                Next x
                x1 = 0
                For x = 1 To lp
                    If figpla(x) <> "" Then
                        x1 = x1 + 1
                        figpla(x1) = figpla(x)
                        figrad(x1) = figrad(x)
                        figtra(x1) = figtra(x)
                    End If
                Next x
                lp = x1
            End If
        End If
        ' Every dynamic triangle found has one side of each code 4, 5 and 6. Two sides come from
        ' entries in two trasp lists. The third comes from avrad when both entries share the
        ' transit planet, or from av when they share the radix planet. The three blocks cover the
        ' list pairs 4-5, 5-6 and 4-6, each supplying the missing code. No duplicate removal is
        ' done for this family.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(2)) Then
            'trójkąt dynamiczny
            If trasp(4) <> "" And trasp(5) <> "" Then
                ' Every pairing of a trasp(4) entry with a trasp(5) entry is tried, because x and
                ' x1 run over different lists.
                For x = 1 To Len(trasp(4)) / 4
                    k = Mid$(trasp(4), 4 * x - 3, 2)
                    j = Mid$(trasp(4), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        ' Shared transit. Example: entries (k = 2, j = 7) in trasp(4) and (kk = 2,
                        ' j1 = 9) in trasp(5) with avrad(7, 9) = 6 give a row with figtra " 2" and
                        ' figrad " 7 9".
                        If k = kk And avrad(j, j1) = 6 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        ' Shared radix: the two transit planets must be linked by code 6 in av,
                        ' which gives two transit fields and one radix field.
                        If j = j1 And av(k, kk) = 6 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
            ' Codes 5 and 6 come from the lists, and code 4 from avrad or av.
            If trasp(5) <> "" And trasp(6) <> "" Then
                For x = 1 To Len(trasp(5)) / 4
                    k = Mid$(trasp(5), 4 * x - 3, 2)
                    j = Mid$(trasp(5), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(6)) / 4
                        kk = Mid$(trasp(6), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(6), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
            ' Codes 4 and 6 come from the lists, and code 5 from av or avrad. The shared-radix
            ' test runs first here, which only changes the row order.
            If trasp(4) <> "" And trasp(6) <> "" Then
                For x = 1 To Len(trasp(4)) / 4
                    k = Mid$(trasp(4), 4 * x - 3, 2)
                    j = Mid$(trasp(4), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(6)) / 4
                        kk = Mid$(trasp(6), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(6), 4 * x1 - 1, 2)
                        If j = j1 And av(k, kk) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                        If k = kk And avrad(j, j1) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt dynamiczny"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                    Next x1
                Next x
            End If
        End If
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(3)) Then
            'trapez
            If trasp(3) <> "" And trasp(5) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        For y = x + 1 To Len(trasp(3)) / 4
                            k3 = Mid$(trasp(3), 4 * y - 3, 2)
                            j3 = Mid$(trasp(3), 4 * y - 1, 2)
                            If j = j1 And j = j3 And k <> kk And k <> k3 And kk <> k3 And _
                                av(k, kk) = 3 And av(kk, k3) = 7 And av(k, k3) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "trapez"
                                figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                figrad(lp) = Right(Str(j), 2)
                            End If
                            If k = kk And k = k3 And j <> j1 And j <> j3 And j1 <> j3 And _
                                avrad(j, j1) = 3 And avrad(j1, j3) = 7 And avrad(j, j3) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "trapez"
                                figtra(lp) = Right(Str(k), 2)
                                figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                            End If
                        Next y
                        ' A variant in which the third partner comes from trasp(7) instead of a
                        ' second trasp(3) entry, so the anchor sees its partners through codes 3,
                        ' 5 and 7. Only the partner links av(k, kk) = 3 and av(kk, k3) = 3 are
                        ' checked, and only the shared-radix shape is tested.
                        If trasp(7) <> "" Then
                            For y = 1 To Len(trasp(7)) / 4
                                k3 = Mid$(trasp(7), 4 * y - 3, 2)
                                j3 = Mid$(trasp(7), 4 * y - 1, 2)
                                If j = j1 And j = j3 And k <> kk And k <> k3 And kk <> k3 And _
                                    av(k, kk) = 3 And av(kk, k3) = 3 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "trapez"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                    figrad(lp) = Right(Str(j), 2)
                                End If
                                If k = kk And k = k3 And j <> j1 And j <> j3 And j1 <> j3 And _
                                    avrad(j, j1) = 3 And avrad(j1, j3) = 3 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "trapez"
                                    figtra(lp) = Right(Str(k), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                                End If
                            Next y
                        End If
                    Next x1
                Next x
            End If
            ' Two transit and two radix planets forming a closed quadrilateral: k-j by code 3,
            ' kk-j by code 5, k-j3 by code 5 (trasp(5) entry at y with k3 = k) and kk-j3 by code 3
            ' (trasp(3) entry at y1 with k4 = kk). In addition av(k, kk) = 3 and avrad(j, j3) = 7.
            ' The later entries are taken only from positions after x1 in trasp(5) and after x in
            ' trasp(3).
            If trasp(3) <> "" And trasp(5) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        For y = x1 + 1 To Len(trasp(5)) / 4
                            k3 = Mid$(trasp(5), 4 * y - 3, 2)
                            j3 = Mid$(trasp(5), 4 * y - 1, 2)
                            For y1 = x + 1 To Len(trasp(3)) / 4
                                k4 = Mid$(trasp(3), 4 * y1 - 3, 2)
                                j4 = Mid$(trasp(3), 4 * y1 - 1, 2)
                                If j = j1 And k <> kk And j3 = j4 And j <> j3 And k = k3 And kk = k4 And _
                                    av(k, kk) = 3 And avrad(j, j3) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "trapez"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                End If
                            Next y1
                            ' The same quadrilateral, except that the kk-j3 link comes from
                            ' trasp(7) and the two radix planets must be linked by code 3.
                            If trasp(7) <> "" Then
                                For y1 = 1 To Len(trasp(7)) / 4
                                    k4 = Mid$(trasp(7), 4 * y1 - 3, 2)
                                    j4 = Mid$(trasp(7), 4 * y1 - 1, 2)
                                    If j = j1 And k <> kk And j3 = j4 And j <> j3 And k = k3 And kk = k4 And _
                                        av(k, kk) = 3 And avrad(j, j3) = 3 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "trapez"
                                        figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                        figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                    End If
                                Next y1
                            End If
                        Next y
                    Next x1
                Next x
            End If
        End If
        ' Three-planet figures with two code-4 links and one code-7 link. The first loops pair a
        ' trasp(4) entry with a trasp(7) entry and take the missing code 4 from avrad (shared
        ' transit) or av (shared radix). The second loops pair two trasp(4) entries and require
        ' code 7 between their far ends.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(4)) Then
            'półkrzyż
            If trasp(4) <> "" And trasp(7) <> "" Then
                For x = 1 To Len(trasp(4)) / 4
                    k = Mid$(trasp(4), 4 * x - 3, 2)
                    j = Mid$(trasp(4), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
                ' x1 starts after x, so each unordered pair of trasp(4) entries is tested once.
                For x = 1 To Len(trasp(4)) / 4
                    k = Mid$(trasp(4), 4 * x - 3, 2)
                    j = Mid$(trasp(4), 4 * x - 1, 2)
                    For x1 = x + 1 To Len(trasp(4)) / 4
                        kk = Mid$(trasp(4), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(4), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "półkrzyż"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
        End If
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(5)) Then
            'krzyż
            If trasp(4) <> "" And trasp(7) <> "" Then
                ' One anchor with three partners: two through trasp(4), at x and at y after x, and
                ' one through trasp(7). The partners' mutual links must be 4, 4 and 7, read from
                ' av for a shared radix or from avrad for a shared transit.
                For x = 1 To Len(trasp(4)) / 4
                    k = Mid$(trasp(4), 4 * x - 3, 2)
                    j = Mid$(trasp(4), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        For y = x + 1 To Len(trasp(4)) / 4
                            k3 = Mid$(trasp(4), 4 * y - 3, 2)
                            j3 = Mid$(trasp(4), 4 * y - 1, 2)
                            If j = j1 And j = j3 And k <> kk And k <> k3 And kk <> k3 And _
                                av(k, kk) = 4 And av(kk, k3) = 4 And av(k, k3) = 7 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "krzyż"
                                figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                figrad(lp) = Right(Str(j), 2)
                            End If
                            If k = kk And k = k3 And j <> j1 And j <> j3 And j1 <> j3 And _
                                avrad(j, j1) = 4 And avrad(j1, j3) = 4 And avrad(j, j3) = 7 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "krzyż"
                                figtra(lp) = Right(Str(k), 2)
                                figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                            End If
                        Next y
                    Next x1
                Next x
            End If
            ' Two transits and two radix planets whose four cross links are all in trasp(4), at
            ' positions x < x1 < y < y1. Entries x and x1 share radix j, entry y repeats transit k
            ' with radix j3, and entry y1 repeats kk with j3. The pairs must satisfy av(k, kk) = 7
            ' and avrad(j, j3) = 7.
            If trasp(4) <> "" Then
                For x = 1 To Len(trasp(4)) / 4
                    k = Mid$(trasp(4), 4 * x - 3, 2)
                    j = Mid$(trasp(4), 4 * x - 1, 2)
                    For x1 = x + 1 To Len(trasp(4)) / 4
                        kk = Mid$(trasp(4), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(4), 4 * x1 - 1, 2)
                        For y = x1 + 1 To Len(trasp(4)) / 4
                            k3 = Mid$(trasp(4), 4 * y - 3, 2)
                            j3 = Mid$(trasp(4), 4 * y - 1, 2)
                            For y1 = y + 1 To Len(trasp(4)) / 4
                                k4 = Mid$(trasp(4), 4 * y1 - 3, 2)
                                j4 = Mid$(trasp(4), 4 * y1 - 1, 2)
                                If j = j1 And k <> kk And j3 = j4 And j <> j3 And k = k3 And kk = k4 And _
                                    av(k, kk) = 7 And avrad(j, j3) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "krzyż"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                End If
                            Next y1
                        Next y
                        ' A variant in which the cross links k-j1 and kk-j come from trasp(7)
                        ' (positions y < y1), while k-j and kk-j1 are the trasp(4) entries. The
                        ' transit pair and the radix pair must each be linked by code 4.
                        If trasp(7) <> "" Then
                            For y = 1 To Len(trasp(7)) / 4
                                k3 = Mid$(trasp(7), 4 * y - 3, 2)
                                j3 = Mid$(trasp(7), 4 * y - 1, 2)
                                For y1 = y + 1 To Len(trasp(7)) / 4
                                    k4 = Mid$(trasp(7), 4 * y1 - 3, 2)
                                    j4 = Mid$(trasp(7), 4 * y1 - 1, 2)
                                    If j1 = j3 And k <> kk And j = j4 And j <> j1 And k = k3 And kk = k4 And _
                                        av(k, kk) = 4 And avrad(j, j1) = 4 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "krzyż"
                                        figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                        figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                                    End If
                                Next y1
                            Next y
                        End If
                    Next x1
                Next x
            End If
        End If
        ' Three planets pairwise linked by code 5: two trasp(5) entries share one planet, and
        ' their far ends must be linked by code 5 in avrad or av. x1 starts after x, so each pair
        ' of entries is tried once.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(6)) Then
            'wielki trygon
            If trasp(5) <> "" Then
                For x = 1 To Len(trasp(5)) / 4
                    k = Mid$(trasp(5), 4 * x - 3, 2)
                    j = Mid$(trasp(5), 4 * x - 1, 2)
                    For x1 = x + 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "wielki trygon"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "wielki trygon"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
        End If
        ' Both kinds are found in one pass and filtered afterwards: a triangle with two code-6
        ' sides meeting at an anchor becomes bumerang once for each code-7 partner of the anchor,
        ' or palec boży when the anchor has no partner.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And (chkFigura_fig(7) Or _
            chkFigura_fig(8))) Then
            'bumerang
            'palec boży
            If trasp(6) <> "" Then
                ' Two trasp(6) entries sharing a planet, with their far ends linked by code 3. The
                ' shared planet is the anchor: the transit k in the first test and the radix j in
                ' the second.
                For x = 1 To Len(trasp(6)) / 4
                    k = Mid$(trasp(6), 4 * x - 3, 2)
                    j = Mid$(trasp(6), 4 * x - 1, 2)
                    For x1 = x + 1 To Len(trasp(6)) / 4
                        kk = Mid$(trasp(6), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(6), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 3 Then
                            ' wyraz serves as a found flag. Each code-7 partner of the anchor adds
                            ' its own bumerang row and sets the flag, so an anchor with two
                            ' partners yields two rows and no palec boży row.
                            wyraz = ""
                            For y = 1 To 18
                                ' Transit partners of the anchor k come from av(k, y) = 7. Radix
                                ' partners come from trasp(7) entries whose transit field is k.
                                If av(k, y) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(y), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                                    wyraz = "bumerang"
                                End If
                            Next
                            ' With an empty trasp(7) the bound is 0 and this loop does nothing.
                            ' The partner's radix field is copied straight from trasp(7) with Mid,
                            ' so it keeps the list's own two-character form.
                            For y = 1 To Len(trasp(7)) / 4
                                If k = CByte(Mid$(trasp(7), 4 * y - 3, 2)) Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang"
                                    figtra(lp) = Right(Str(k), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Mid$(trasp(7), 4 * y - 1, 2)
                                    wyraz = "bumerang"
                                End If
                            Next
                            If wyraz = "" Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "palec boży"
                                figtra(lp) = Right(Str(k), 2)
                                figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                            End If
                        End If
                        ' With the shared radix j as anchor, partners are the transit planets of
                        ' trasp(7) entries whose radix field is j, and the radix planets with
                        ' avrad(j, y) = 7.
                        If j = j1 And av(k, kk) = 3 Then
                            wyraz = ""
                            For y = 1 To Len(trasp(7)) / 4
                                If j = Val(Mid$(trasp(7), 4 * y - 1, 2)) Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Mid$(trasp(7), 4 * y - 3, 2)
                                    figrad(lp) = Right(Str(j), 2)
                                    wyraz = "bumerang"
                                End If
                            Next
                            For y = 1 To 18
                                If avrad(j, y) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "bumerang"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(y), 2)
                                    wyraz = "bumerang"
                                End If
                            Next y
                            If wyraz = "" Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "palec boży"
                                figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                figrad(lp) = Right(Str(j), 2)
                            End If
                        End If
                    Next x1
                Next x
                ' Triangles made of one trasp(3) and one trasp(6) entry. With a shared transit k,
                ' the side j-j1 must have code 6, so both code-6 sides meet at radix j1, which is
                ' the anchor. With a shared radix j, the side av(k, kk) = 6 makes transit kk the
                ' anchor. Partners are then found for that anchor as above. This block runs only
                ' when trasp(6) is not empty.
                If trasp(3) <> "" Then
                    For x = 1 To Len(trasp(3)) / 4
                        k = Mid$(trasp(3), 4 * x - 3, 2)
                        j = Mid$(trasp(3), 4 * x - 1, 2)
                        For x1 = 1 To Len(trasp(6)) / 4
                            kk = Mid$(trasp(6), 4 * x1 - 3, 2)
                            j1 = Mid$(trasp(6), 4 * x1 - 1, 2)
                            If k = kk And avrad(j, j1) = 6 Then
                                wyraz = ""
                                For y = 1 To Len(trasp(7)) / 4
                                    ' Partners of the radix anchor j1: transit planets from
                                    ' trasp(7) entries with radix j1, then radix planets with
                                    ' avrad(j1, y) = 7.
                                    If j1 = CByte(Mid$(trasp(7), 4 * y - 1, 2)) Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang"
                                        figtra(lp) = Right(Str(k), 2) & Mid$(trasp(7), 4 * y - 3, 2)
                                        figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                                        wyraz = "bumerang"
                                    End If
                                Next
                                For y = 1 To 18
                                    If avrad(j1, y) = 7 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang"
                                        figtra(lp) = Right(Str(k), 2)
                                        figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(y), 2)
                                        wyraz = "bumerang"
                                    End If
                                Next y
                                If wyraz = "" Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "palec boży"
                                    figtra(lp) = Right(Str(k), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                                End If
                            End If
                            If j = j1 And av(k, kk) = 6 Then
                                wyraz = ""
                                For y = 1 To 18
                                    ' Partners of the transit anchor kk: transit planets with
                                    ' av(kk, y) = 7, then radix planets from trasp(7) entries with
                                    ' transit kk.
                                    If av(kk, y) = 7 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang"
                                        figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(y), 2)
                                        figrad(lp) = Right(Str(j), 2)
                                        wyraz = "bumerang"
                                    End If
                                Next y
                                For y = 1 To Len(trasp(7)) / 4
                                    If kk = CByte(Mid$(trasp(7), 4 * y - 3, 2)) Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "bumerang"
                                        figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                        figrad(lp) = Right(Str(j), 2) & Mid$(trasp(7), 4 * y - 1, 2)
                                        wyraz = "bumerang"
                                    End If
                                Next y
                                If wyraz = "" Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "palec boży"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2)
                                End If
                            End If
                        Next x1
                    Next x
                End If
            End If
            wyraz = ""
            ' In figuryTranzyt mode one of the two kinds may be unwanted: without chkFigura_fig(7)
            ' palec boży rows are dropped, otherwise without chkFigura_fig(8) bumerang rows are
            ' dropped. The enclosing test guarantees that at least one box is set, so the two
            ' kinds are never dropped together.
            If horoskop = "figuryTranzyt" And Not chkFigura_fig(7) Then
                For x = 1 To lp
                    If figpla(x) = "palec boży" Then figpla(x) = ""
                Next x
                x1 = 0
                For x = 1 To lp
                    If figpla(x) <> "" Then
                        x1 = x1 + 1
                        figpla(x1) = figpla(x)
                        figrad(x1) = figrad(x)
                        figtra(x1) = figtra(x)
                    End If
                Next x
                lp = x1
            ElseIf horoskop = "figuryTranzyt" And Not chkFigura_fig(8) Then
                For x = 1 To lp
                    If figpla(x) = "bumerang" Then figpla(x) = ""
                Next x
                x1 = 0
                For x = 1 To lp
                    If figpla(x) <> "" Then
                        x1 = x1 + 1
                        figpla(x1) = figpla(x)
                        figrad(x1) = figrad(x)
                        figtra(x1) = figtra(x)
                    End If
                Next x
                lp = x1
            End If
        End If
        ' Latawiec rows come from several mixes of code 3, 5 and 7 links around a shared planet.
        ' Each block fixes which trasp lists supply the links to the anchor and which codes the
        ' remaining pairs must show in av or avrad.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(9)) Then
            'latawiec
            If trasp(3) <> "" And trasp(7) <> "" Then
                ' One anchor with partners through trasp(3) at x, trasp(7) at x1 and trasp(3) at y
                ' after x. The three partners must be pairwise linked by code 5, in av for a
                ' shared radix or in avrad for a shared transit.
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        For y = x + 1 To Len(trasp(3)) / 4
                            k3 = Mid$(trasp(3), 4 * y - 3, 2)
                            j3 = Mid$(trasp(3), 4 * y - 1, 2)
                            If j = j1 And j = j3 And j1 = j3 And k <> kk And k <> k3 And kk <> k3 And _
                                av(k, kk) = 5 And av(kk, k3) = 5 And av(k, k3) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                figrad(lp) = Right(Str(j), 2)
                            End If
                            If k = kk And k = k3 And kk = k3 And j <> j1 And j <> j3 And j1 <> j3 And _
                                avrad(j, j1) = 5 And avrad(j1, j3) = 5 And avrad(j, j3) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(k), 2)
                                figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                            End If
                        Next y
                        ' With a trasp(5) partner in place of the second trasp(3) entry, only
                        ' av(k, kk) = 3 and av(kk, k3) = 5 are required, and only the shared-radix
                        ' shape is tested.
                        If trasp(5) <> "" Then
                            For y = 1 To Len(trasp(5)) / 4
                                k3 = Mid$(trasp(5), 4 * y - 3, 2)
                                j3 = Mid$(trasp(5), 4 * y - 1, 2)
                                If x <> y And j = j1 And j = j3 And j1 = j3 And k <> kk And k <> k3 And kk <> k3 And _
                                    av(k, kk) = 3 And av(kk, k3) = 5 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "latawiec"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                    figrad(lp) = Right(Str(j), 2)
                                End If
                                ' Four-planet form: k-j by code 3, kk-j by code 7, and k-j3 and
                                ' kk-j3 by code 5 (trasp(5) entries at y and at y1 after y). It
                                ' also requires av(k, kk) = 5 and avrad(j, j3) = 3.
                                For y1 = y + 1 To Len(trasp(5)) / 4
                                    k4 = Mid$(trasp(5), 4 * y1 - 3, 2)
                                    j4 = Mid$(trasp(5), 4 * y1 - 1, 2)
                                    If j = j1 And j3 = j4 And k = k3 And kk = k4 And k <> kk And _
                                        av(k, kk) = 5 And avrad(j, j3) = 3 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "latawiec"
                                        figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                        figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                    End If
                                Next y1
                            Next y
                        End If
                    Next x1
                Next x
            End If
            ' The loops read trasp(3) although the guard tests trasp(5) and trasp(7); with an
            ' empty trasp(3) the bounds are zero and nothing runs. The first tests want an anchor
            ' linked by codes 3, 7 and 3, with the partner links being 3 and 3.
            If trasp(5) <> "" And trasp(7) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        For y = x + 1 To Len(trasp(3)) / 4
                            k3 = Mid$(trasp(3), 4 * y - 3, 2)
                            j3 = Mid$(trasp(3), 4 * y - 1, 2)
                            If j = j1 And j = j3 And j1 = j3 And k <> kk And k <> k3 And kk <> k3 And _
                                av(k, kk) = 3 And av(kk, k3) = 3 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                figrad(lp) = Right(Str(j), 2)
                            End If
                            If k = kk And k = k3 And kk = k3 And j <> j1 And j <> j3 And j1 <> j3 And _
                                avrad(j, j1) = 3 And avrad(j1, j3) = 3 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(k), 2)
                                figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                            End If
                            ' Four-planet form: k-j by code 3, kk-j by code 7, k-j3 by code 3 (the
                            ' trasp(3) entry at y), and kk-j3 by code 5 (the trasp(5) entry at
                            ' y1). It also requires av(k, kk) = 3 and avrad(j, j3) = 5.
                            If trasp(3) <> "" Then
                                For y1 = 1 To Len(trasp(5)) / 4
                                    k4 = Mid$(trasp(5), 4 * y1 - 3, 2)
                                    j4 = Mid$(trasp(5), 4 * y1 - 1, 2)
                                    If j = j1 And j3 = j4 And k <> kk And k = k3 And kk = k4 And _
                                        av(k, kk) = 3 And avrad(j, j3) = 5 Then
                                        lp = lp + 1
                                        If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                        figpla(lp) = "latawiec"
                                        figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                        figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                    End If
                                Next y1
                            End If
                        Next y
                    Next x1
                Next x
            End If
            ' A shared transit k, linked to radix j by code 3 and to j1 and j3 by code 5 (y after
            ' x1). The radix links must be j-j1 code 3 and j1-j3 code 5.
            If trasp(3) <> "" And trasp(5) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        For y = x1 + 1 To Len(trasp(5)) / 4
                            k3 = Mid$(trasp(5), 4 * y - 3, 2)
                            j3 = Mid$(trasp(5), 4 * y - 1, 2)
                            If j <> j1 And j <> j3 And j1 <> j3 And k = kk And k = k3 And kk = k3 And _
                                avrad(j, j1) = 3 And avrad(j1, j3) = 5 Then
                                lp = lp + 1
                                If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                figpla(lp) = "latawiec"
                                figtra(lp) = Right(Str(k), 2)
                                figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                            End If
                        Next y
                    Next x1
                Next x
            End If
        End If
        ' Each code-3 pair seeds a chain that walks forward around the circle through three more
        ' planets, each linked by code 3 to the previous one. A chain is kept only if it closes
        ' back on its start.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(10)) Then
            If trasp(3) <> "" Then
                ' ls records the row count before this pass, so that duplicate removal can be
                ' limited to the rows added here.
                ls = lp
                For x = 1 To Len(trasp(3)) / 4
                    lp = lp + 1
                    ' tabela is grown together with the figure arrays, because the sort below
                    ' writes tabela(lp).
                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp), tabela(lp)
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    ' The seed fields are copied from trasp as they stand; the sort later rewrites
                    ' them with Right(Str(...), 2).
                    figtra(lp) = Mid$(trasp(3), 4 * x - 3, 2)
                    figrad(lp) = Mid$(trasp(3), 4 * x - 1, 2)
                    ' Orders the seed pair on the circle, with s holding transit positions and sA
                    ' radix positions. zet0 is the start position and zet the current end; wyraz0
                    ' and wyraz name the chart of each, and l is the end planet. Example: s(k) =
                    ' 10 and sA(j) = 70 give zet0 = 10 (transit) and zet = 70 with l = j. s(k) =
                    ' 350 and sA(j) = 20 take the else branch, giving zet0 = 20 (radix) and zet =
                    ' 350 with l = k.
                    If s(k) < sA(j) And Math.Abs(s(k) - sA(j)) < 180 Then
                        zet0 = s(k) : zet = sA(j)
                        wyraz0 = "tranzyt" : wyraz = "radix"
                        l = j
                    Else
                        zet0 = sA(j) : zet = s(k)
                        wyraz0 = "radix" : wyraz = "tranzyt"
                        l = k
                    End If
                    ' Steps 3, 4 and 5 each add one planet. A candidate j2 must be linked by code
                    ' 3 to the end l, lie ahead of zet, and keep a fixed code to the seed radix j.
                    ' That code is 5, 7, 5 for the three steps when the chain starts at the radix,
                    ' and 3, 5, 7 when it starts at the transit. Each match appends j2 and moves
                    ' zet and l to it.
                    For y = 3 To 5
                        For j2 = 1 To 18
                            ' A transit end takes transit candidates through av and radix
                            ' candidates through avtra(l, j2).
                            If wyraz = "tranzyt" Then
                                wyraz = ""
                                ' Ahead means greater and less than 180 away, or smaller and more
                                ' than 180 away, which covers wrapping past 0. And binds tighter
                                ' than Or, so the two halves group as written. Example: zet = 350
                                ' and s(j2) = 20 gives a gap of 330, so j2 counts as ahead.
                                If av(j2, l) = 3 And (s(j2) > zet And _
                                    Math.Abs(zet - s(j2)) < 180 Or s(j2) < zet And _
                                    Math.Abs(s(j2) - zet) > 180) Then
                                    If y = 3 Then
                                        If (wyraz0 = "radix" And _
                                            avtra(j2, j) = 5) Or (wyraz0 = "tranzyt" And _
                                            avtra(j2, j) = 3) Then
                                            wyraz = "tranzyt"
                                            figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                            zet = s(j2) : l = j2
                                        End If
                                    ElseIf y = 4 Then
                                        If (wyraz0 = "radix" And _
                                            avtra(j2, j) = 7) Or (wyraz0 = "tranzyt" And _
                                            avtra(j2, j) = 5) Then
                                            wyraz = "tranzyt"
                                            figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                            zet = s(j2) : l = j2
                                        End If
                                    ElseIf y = 5 Then
                                        If (wyraz0 = "radix" And _
                                        avtra(j2, j) = 5) Or (wyraz0 = "tranzyt" And _
                                            avtra(j2, j) = 7) Then
                                            wyraz = "tranzyt"
                                            figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                            zet = s(j2) : l = j2
                                        End If
                                    End If
                                End If
                                ' avtra(l, j2) reads l as a transit index here. That holds both
                                ' when l is the transit end and when l is a transit appended in
                                ' this same j2 round.
                                If avtra(l, j2) = 3 And (sA(j2) > zet And _
                                    Math.Abs(zet - sA(j2)) < 180 Or sA(j2) < zet And _
                                    Math.Abs(sA(j2) - zet) > 180) Then
                                    If y = 3 Then
                                        If (wyraz0 = "radix" And _
                                            avrad(j2, j) = 5) Or (wyraz0 = "tranzyt" And _
                                            avrad(j2, j) = 3) Then
                                            wyraz = "radix"
                                            figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                                            zet = sA(j2) : l = j2
                                        End If
                                    ElseIf y = 4 Then
                                        If (wyraz0 = "radix" And _
                                            avrad(j2, j) = 7) Or (wyraz0 = "tranzyt" And _
                                            avrad(j2, j) = 5) Then
                                            wyraz = "radix"
                                            figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                                            zet = sA(j2) : l = j2
                                        End If
                                    ElseIf y = 5 Then
                                        If (wyraz0 = "radix" And _
                                        avrad(j2, j) = 5) Or (wyraz0 = "tranzyt" And _
                                            avrad(j2, j) = 7) Then
                                            wyraz = "radix"
                                            figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                                            zet = sA(j2) : l = j2
                                        End If
                                    End If
                                End If
                            ElseIf wyraz = "radix" Then
                                wyraz = ""
                                If avtra(j2, l) = 3 And (s(j2) > zet And _
                                   Math.Abs(zet - s(j2)) < 180 Or s(j2) < zet And _
                                   Math.Abs(s(j2) - zet) > 180) Then
                                    If y = 3 Then
                                        If (wyraz0 = "radix" And _
                                            avtra(j2, j) = 5) _
                                            Or (wyraz0 = "tranzyt" And _
                                            avtra(j2, j) = 3) Then
                                            wyraz = "tranzyt"
                                            figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                            zet = s(j2) : l = j2
                                        End If
                                    ElseIf y = 4 Then
                                        If (wyraz0 = "radix" And avtra(j2, j) = 7) Or _
                                    (wyraz0 = "tranzyt" And avtra(j2, j) = 5) Then
                                            wyraz = "tranzyt"
                                            figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                            zet = s(j2) : l = j2
                                        End If
                                    ElseIf y = 5 Then
                                        If (wyraz0 = "radix" And avtra(j2, j) = 5) Or _
                                        (wyraz0 = "tranzyt" And avtra(j2, j) = 7) Then
                                            wyraz = "tranzyt"
                                            figtra(lp) = figtra(lp) & Right(Str(j2), 2)
                                            zet = s(j2) : l = j2
                                        End If
                                    End If
                                End If
                                If avrad(l, j2) = 3 And (sA(j2) > zet And Math.Abs(zet - sA(j2)) < 180 Or _
                                    sA(j2) < zet And Math.Abs(sA(j2) - zet) > 180) Then
                                    If y = 3 Then
                                        If (wyraz0 = "radix" And avrad(j2, j) = 5) Or _
                                            (wyraz0 = "tranzyt" And avrad(j2, j) = 3) Then
                                            wyraz = "radix"
                                            figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                                            zet = sA(j2) : l = j2
                                        End If
                                    ElseIf y = 4 Then
                                        If (wyraz0 = "radix" And avrad(j2, j) = 7) Or _
                                            (wyraz0 = "tranzyt" And avrad(j2, j) = 5) Then
                                            wyraz = "radix"
                                            figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                                            zet = sA(j2) : l = j2
                                        End If
                                    ElseIf y = 5 Then
                                        If (wyraz0 = "radix" And avrad(j2, j) = 5) Or _
                                            (wyraz0 = "tranzyt" And avrad(j2, j) = 7) Then
                                            wyraz = "radix"
                                            figrad(lp) = figrad(lp) & Right(Str(j2), 2)
                                            zet = sA(j2) : l = j2
                                        End If
                                    End If
                                End If
                            End If
                        Next j2
                        ' An empty wyraz after the scan means this step matched nothing. The
                        ' seed's row is handed back, and Exit For leaves y below 6, which skips
                        ' the closing test.
                        If wyraz = "" Then
                            lp = lp - 1
                            Exit For
                        End If
                    Next y
                    ' y = 6 means all three steps matched. The chain closes only when zet0 lies
                    ' ahead of zet under the same circle rule. The last planet l must then be
                    ' linked by code 3 to the starting planet and by code 5 to the second seed
                    ' planet, and the four branches choose the matrices for each mix of charts of
                    ' l and the start.
                    If y = 6 And wyraz <> "" And ((zet0 > zet And Math.Abs(zet - zet0) < 180) Or ( _
                        zet0 < zet And Math.Abs(zet0 - zet) > 180)) Then
                        If wyraz = "tranzyt" And wyraz0 = "tranzyt" And _
                            av(l, k) = 3 And avtra(l, j) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        ElseIf wyraz = "tranzyt" And wyraz0 = "radix" And _
                            avtra(l, j) = 3 And av(l, k) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        ElseIf wyraz = "radix" And wyraz0 = "tranzyt" And _
                            avtra(k, l) = 3 And avrad(j, l) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        ElseIf wyraz = "radix" And wyraz0 = "radix" And _
                            avrad(j, l) = 3 And avtra(k, l) = 5 Then
                            figpla(lp) = "wielki sekstyl"
                        Else
                            figpla(lp) = ""
                        End If
                        ' Sorted in the same way as the stella rows, so the same ring reached from
                        ' different seeds gives identical strings.
                        If figpla(lp) = "wielki sekstyl" Then
                            tabela(lp) = ""
                            k1 = 0
                            For j_ = 1 To Len(figrad(lp)) / 2
                                k2 = 18
                                For i_ = 1 To Len(figrad(lp)) / 2
                                    i = Mid$(figrad(lp), 2 * i_ - 1, 2)
                                    If i < k2 And i > k1 Then k2 = i
                                Next i_
                                tabela(lp) = tabela(lp) + Right(Str(k2), 2)
                                k1 = k2
                            Next j_
                            figrad(lp) = tabela(lp)
                            tabela(lp) = ""
                            k1 = 0
                            For j_ = 1 To Len(figtra(lp)) / 2
                                k2 = 18
                                For i_ = 1 To Len(figtra(lp)) / 2
                                    i = Mid$(figtra(lp), 2 * i_ - 1, 2)
                                    If i < k2 And i > k1 Then k2 = i
                                Next i_
                                tabela(lp) = tabela(lp) & Right(Str(k2), 2)
                                k1 = k2
                            Next j_
                            figtra(lp) = tabela(lp)
                        Else
                            ' A chain that fails the closing codes hands its row back, after its
                            ' name was blanked above.
                            lp = lp - 1
                        End If
                    End If
                Next x
                ' A closed ring can be reached from several of its code-3 pairs, so only rows from
                ' ls + 1 on are compared with one another; earlier families are not rechecked.
                For x = ls + 1 To lp
                    For x1 = x + 1 To lp
                        If figpla(x1) = "" Then Continue For
                        If figrad(x) = figrad(x1) And figtra(x) = figtra(x1) Then figpla(x1) = ""
                    Next x1
                Next x
                ' The packing runs over every row, not only the new ones, so any earlier row whose
                ' figpla is empty is dropped here as well.
                x1 = 0
                For x = 1 To lp
                    If figpla(x) <> "" Then
                        x1 = x1 + 1
                        figpla(x1) = figpla(x)
                        figrad(x1) = figrad(x)
                        figtra(x1) = figtra(x)
                    End If
                Next x
                lp = x1
            End If
        End If
        ' Mistyczny prostokąt rows use links of codes 3, 5 and 7. Three-planet shapes take one
        ' entry each from trasp(5), trasp(3) and trasp(7), and four-planet shapes take two pairs
        ' of entries.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(11)) Then
            'mistyczny prostokąt
            If trasp(3) <> "" And trasp(5) <> "" Then
                For x = 1 To Len(trasp(5)) / 4
                    k = Mid$(trasp(5), 4 * x - 3, 2)
                    j = Mid$(trasp(5), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(3)) / 4
                        kk = Mid$(trasp(3), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(3), 4 * x1 - 1, 2)
                        If trasp(7) <> "" Then
                            For y = 1 To Len(trasp(7)) / 4
                                k3 = Mid$(trasp(7), 4 * y - 3, 2)
                                j3 = Mid$(trasp(7), 4 * y - 1, 2)
                                ' Shared radix: the anchor sees k by code 5, kk by code 3 and k3
                                ' by code 7. The partners need k-k3 code 3, kk-k3 code 5 and k-kk
                                ' code 7. The shared-transit test below applies the same codes
                                ' through avrad.
                                If k <> kk And kk <> k3 And k <> k3 And j = j1 And j1 = j3 And j = j3 And _
                                    av(k, k3) = 3 And av(kk, k3) = 5 And av(k, kk) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2) & Right(Str(k3), 2)
                                    figrad(lp) = Right(Str(j), 2)
                                End If
                                If j <> j1 And j1 <> j3 And j <> j3 And k = kk And kk = k3 And k = k3 And _
                                    avrad(j, j3) = 3 And avrad(j1, j3) = 5 And avrad(j, j1) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(k), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2) & Right(Str(j3), 2)
                                End If
                            Next y
                        End If
                        ' Four-planet form: k-j by code 5, kk-j by code 3, k-j3 by code 3
                        ' (trasp(3) at y, after x1) and kk-j3 by code 5 (trasp(5) at y1, after x).
                        ' It also requires av(k, kk) = 7 and avrad(j, j3) = 7.
                        For y = x1 + 1 To Len(trasp(3)) / 4
                            k3 = Mid$(trasp(3), 4 * y - 3, 2)
                            j3 = Mid$(trasp(3), 4 * y - 1, 2)
                            For y1 = x + 1 To Len(trasp(5)) / 4
                                k4 = Mid$(trasp(5), 4 * y1 - 3, 2)
                                j4 = Mid$(trasp(5), 4 * y1 - 1, 2)
                                If j = j1 And j3 = j4 And k = k3 And kk = k4 And j <> j3 And k <> kk And _
                                    av(k, kk) = 7 And avrad(j, j3) = 7 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                End If
                            Next y1
                        Next y
                    Next x1
                Next x
            End If
            ' Four-planet form: k-j by code 5, kk-j by code 7, k-j3 by code 7 and kk-j3 by code 5.
            ' It also requires av(k, kk) = 3 and avrad(j, j3) = 3.
            If trasp(5) <> "" And trasp(7) <> "" Then
                For x = 1 To Len(trasp(5)) / 4
                    k = Mid$(trasp(5), 4 * x - 3, 2)
                    j = Mid$(trasp(5), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        For y = x1 + 1 To Len(trasp(7)) / 4
                            k3 = Mid$(trasp(7), 4 * y - 3, 2)
                            j3 = Mid$(trasp(7), 4 * y - 1, 2)
                            For y1 = x + 1 To Len(trasp(5)) / 4
                                k4 = Mid$(trasp(5), 4 * y1 - 3, 2)
                                j4 = Mid$(trasp(5), 4 * y1 - 1, 2)
                                If k = k3 And kk = k4 And k <> kk And j = j1 And j3 = j4 And _
                                    av(k, kk) = 3 And avrad(j, j3) = 3 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                End If
                            Next y1
                        Next y
                    Next x1
                Next x
            End If
            ' Four-planet form: k-j by code 3, kk-j by code 7, k-j3 by code 7 and kk-j3 by code 3.
            ' It also requires av(k, kk) = 5 and avrad(j, j3) = 5.
            If trasp(3) <> "" And trasp(7) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        For y = x1 + 1 To Len(trasp(7)) / 4
                            k3 = Mid$(trasp(7), 4 * y - 3, 2)
                            j3 = Mid$(trasp(7), 4 * y - 1, 2)
                            For y1 = x + 1 To Len(trasp(3)) / 4
                                k4 = Mid$(trasp(3), 4 * y1 - 3, 2)
                                j4 = Mid$(trasp(3), 4 * y1 - 1, 2)
                                If k = k3 And kk = k4 And k <> kk And j = j1 And j3 = j4 And _
                                    av(k, kk) = 5 And avrad(j, j3) = 5 Then
                                    lp = lp + 1
                                    If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                                    figpla(lp) = "mistyczny prostokąt"
                                    figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                                    figrad(lp) = Right(Str(j), 2) & Right(Str(j3), 2)
                                End If
                            Next y1
                        Next y
                    Next x1
                Next x
            End If
        End If
        ' Every synthetic triangle has one side of each code 3, 5 and 7. The three blocks take two
        ' sides from the list pairs 3-5, 5-7 and 3-7, and the missing code from avrad for a shared
        ' transit or from av for a shared radix.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(12)) Then
            'trójkąt syntetyczny
            If trasp(3) <> "" And trasp(5) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        ' Example: (k = 4, j = 2) in trasp(3) and (kk = 4, j1 = 10) in trasp(5)
                        ' with avrad(2, 10) = 7 give figtra " 4" and figrad " 210".
                        If k = kk And avrad(j, j1) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 7 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
            If trasp(5) <> "" And trasp(7) <> "" Then
                For x = 1 To Len(trasp(5)) / 4
                    k = Mid$(trasp(5), 4 * x - 3, 2)
                    j = Mid$(trasp(5), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
            If trasp(3) <> "" And trasp(7) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(7)) / 4
                        kk = Mid$(trasp(7), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(7), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "trójkąt syntetyczny"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
        End If
        ' Every bisekstyl has two code-3 sides and one code-5 side. The first loops pair a
        ' trasp(3) entry with a trasp(5) entry whose far ends are linked by code 3. The second
        ' loops pair two trasp(3) entries whose far ends are linked by code 5.
        If horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or (horoskop = "figuryTranzyt" And chkFigura_fig(13)) Then
            'bisekstyl
            If trasp(3) <> "" And trasp(5) <> "" Then
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = 1 To Len(trasp(5)) / 4
                        kk = Mid$(trasp(5), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(5), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 3 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
                ' x1 starts after x, so each unordered pair of trasp(3) entries is tried once.
                ' These rows, like those of the other later families, are not checked for
                ' duplicates.
                For x = 1 To Len(trasp(3)) / 4
                    k = Mid$(trasp(3), 4 * x - 3, 2)
                    j = Mid$(trasp(3), 4 * x - 1, 2)
                    For x1 = x + 1 To Len(trasp(3)) / 4
                        kk = Mid$(trasp(3), 4 * x1 - 3, 2)
                        j1 = Mid$(trasp(3), 4 * x1 - 1, 2)
                        If k = kk And avrad(j, j1) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl"
                            figtra(lp) = Right(Str(k), 2)
                            figrad(lp) = Right(Str(j), 2) & Right(Str(j1), 2)
                        End If
                        If j = j1 And av(k, kk) = 5 Then
                            lp = lp + 1
                            If lp > 1000 Then ReDim Preserve figpla(lp), figtra(lp), figrad(lp)
                            figpla(lp) = "bisekstyl"
                            figtra(lp) = Right(Str(k), 2) & Right(Str(kk), 2)
                            figrad(lp) = Right(Str(j), 2)
                        End If
                    Next x1
                Next x
            End If
        End If
    End Sub

End Module
