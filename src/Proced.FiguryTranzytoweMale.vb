Option Strict Off
Option Explicit On
Partial Module Proced
    ''' <summary>
    ''' Searches transit–radix aspect pairs for named figures and appends each find to the parallel
    ''' arrays figpla (name), figtra (transit planet codes) and figrad (radix planet codes). It then
    ''' prints the count and draws entries lu to lz. lp is never reset here, so new finds are
    ''' numbered after whatever lp already holds, and the name-to-code pass at 1147 also covers
    ''' those earlier entries.
    ''' </summary>
    Public Sub FiguryTranzytoweMale(ByVal graph As Drawing.Graphics)
        'Rysowanie figur Tranzytowych (dla roznych kombinacji).                          'RysFigTra
        Dim i1, i2, i3, i4, i5, i6, i7, i8, i9, i10, i11, i12, i13, i14, i15, i16, i17, i18 As Byte
        ' j5 walks planet codes 1..18 in the cage search, and j4 counts its extension passes.
        Dim j1, j2, j3, j4, j5 As Short
        ' Scratch strings for the sort at 972, indexed by lp over 0..1000.
        Dim a(1000) As String '+1 11.01.2011

        ' When gFlag is 2, the search and the header are skipped and only the drawing loop at 1249
        ' runs, with lu and lz as they were before this call.
        If gFlag <> 2 Then
            'Obliczenia figur tranzytowo-radixowych 

            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(14))) _
               AndAlso (trasp(4) <> "") And (trasp(15) <> "") Then
                'Zaczecie petli "palec diabla" 15
                For i1 = 1 To Len(trasp(4)) / 4
                    ' Each trasp list is a run of 4-character entries. Characters 4k-3..4k-2 of
                    ' entry k hold the transit planet and 4k-1..4k the radix planet; for k = 2
                    ' these are characters 5-6 and 7-8. The bound Len/4 assumes the length is a
                    ' multiple of 4, and CByte fails on a pair that is not a number.
                    i2 = CByte(Mid$(trasp(4), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(4), 4 * i1 - 1, 2))
                    ' Entries of two different lists are paired in every combination, so both
                    ' loops start at 1.
                    For i4 = 1 To (Len(trasp(15)) / 4)
                        ' The tests below join their terms with And, which in VB evaluates every
                        ' term, so avrad(i3, i6) and av(i2, i5) are read for each pairing even
                        ' when the shared-planet test fails. Every code taken from trasp must
                        ' therefore be a valid index of both tables.
                        i5 = CByte(Mid$(trasp(15), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(15), 4 * i4 - 1, 2))
                        ' Two entries that share a transit planet form the figure when their radix
                        ' partners are in the required aspect, tested with avrad, which is indexed
                        ' by radix planets. Two entries that share a radix planet need the aspect
                        ' between their transit planets, tested with av, which is indexed by
                        ' transit planets. The shared planet is stored once and the two partners
                        ' are stored together.
                        If i2 = i5 And avrad(i3, i6) = 15 Then
                            ' lp is raised before the store, so it always names the last filled
                            ' slot, never the next free one. With lp = 7 on entry this find is
                            ' written to slot 8 and lp stays 8, which is what the later loops
                            ' running 1 To lp expect.
                            lp = lp + 1
                            ' Slots up to 1000 are taken to exist already, so growth starts only
                            ' after that, one slot at a time. The 1001st find resizes all three
                            ' arrays to upper bound 1001, and each further find adds one more.
                            ' Preserve keeps the strings already stored.
                            If lp > 1000 Then
                                ' figpla, figtra and figrad are parallel: index lp names one
                                ' figure in all three, so each resize touches all three together.
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "palec diabła"
                            ' Right$(Str$(n), 2) writes every planet code as exactly two
                            ' characters. Str$(5) is " 5" and stays " 5"; Str$(12) is " 12" and
                            ' becomes "12". The check at 1201 and the sort at 972 read these
                            ' strings back two characters at a time, so every code added to figtra
                            ' or figrad has to keep this width.
                            figtra(lp) = Right$(Str$(i2), 2)
                            ' The two radix planets are stored in the order they were met, i3 from
                            ' trasp(4) and then i6 from trasp(15). The same figure met the other
                            ' way round gives a different string, and entries of this figure are
                            ' not sorted later.
                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                        End If
                        ' This is a separate If, not an ElseIf, so when both conditions hold for
                        ' one pairing two entries are stored, one with each chart supplying the
                        ' shared planet.
                        If i3 = i6 And av(i2, i5) = 15 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "palec diabła"
                            ' The roles are reversed from the entry above: the two transit planets
                            ' are the pair and the shared radix planet is stored alone.
                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                            figrad(lp) = Right$(Str$(i3), 2)
                        End If
                    Next i4
                Next i1
                ' Second pass: pairs entries within trasp(15) itself.
                For i1 = 1 To Len(trasp(15)) / 4
                    ' The within-list pass uses aspect 4 between the partners, not the 15 used for
                    ' pairs across the two lists.
                    i2 = CByte(Mid$(trasp(15), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(15), 4 * i1 - 1, 2))
                    ' Starting at i1 + 1 pairs each entry only with later entries of the same
                    ' list. No entry is paired with itself and each unordered pair is tested once;
                    ' with 4 entries that is 6 pairs instead of 16.
                    For i4 = (i1 + 1) To (Len(trasp(15)) / 4)
                        ' This is the entry at position i4, always later than i1 because the loop
                        ' starts at i1 + 1. The loop is empty when i1 is the last entry.
                        i5 = CByte(Mid$(trasp(15), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(15), 4 * i4 - 1, 2))
                        If i2 = i5 And avrad(i3, i6) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "palec diabła"
                            figtra(lp) = Right$(Str$(i2), 2)
                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                        End If
                        If i3 = i6 And av(i2, i5) = 4 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "palec diabła"
                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                            figrad(lp) = Right$(Str$(i3), 2)
                        End If
                    Next i4
                Next i1
                'koniec petli "palec diabla" 15
            End If

            ' The scheme is the same as the previous figure, with trasp(9) paired against
            ' trasp(11). Cross-list pairs need aspect 11 between the partners, and pairs within
            ' trasp(11) need aspect 9.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(15))) _
                AndAlso (trasp(9) <> "") And (trasp(11) <> "") Then
                'Zaczecie petli "trojkat tworczy" 16
                For i1 = 1 To Len(trasp(9)) / 4
                    i2 = CByte(Mid$(trasp(9), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(9), 4 * i1 - 1, 2))
                    For i4 = 1 To (Len(trasp(11)) / 4)
                        i5 = CByte(Mid$(trasp(11), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(11), 4 * i4 - 1, 2))
                        ' The shared transit planet is stored once and the two radix partners are
                        ' stored together, in the order trasp(9) then trasp(11).
                        If i2 = i5 And avrad(i3, i6) = 11 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "trójkąt twórczy"
                            figtra(lp) = Right$(Str$(i2), 2)
                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                        End If
                        If i3 = i6 And av(i2, i5) = 11 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "trójkąt twórczy"
                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                            figrad(lp) = Right$(Str$(i3), 2)
                        End If
                    Next i4
                Next i1
                ' Pairs within trasp(11) start the inner loop at i1 + 1, so n entries give
                ' n(n-1)/2 pairings. For n = 5 that is 10.
                For i1 = 1 To Len(trasp(11)) / 4
                    i2 = CByte(Mid$(trasp(11), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(11), 4 * i1 - 1, 2))
                    For i4 = (i1 + 1) To (Len(trasp(11)) / 4)
                        i5 = CByte(Mid$(trasp(11), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(11), 4 * i4 - 1, 2))
                        If i2 = i5 And avrad(i3, i6) = 9 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "trójkąt twórczy"
                            figtra(lp) = Right$(Str$(i2), 2)
                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                        End If
                        If i3 = i6 And av(i2, i5) = 9 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "trójkąt twórczy"
                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                            figrad(lp) = Right$(Str$(i3), 2)
                        End If
                    Next i4
                Next i1
                'koniec petli "trojkat tworczy" 16
            End If

            ' The lists are the same as in the block above, but the aspect numbers are exchanged:
            ' cross-list pairs now need 9 and pairs within trasp(9) need 11. Here trasp(11) drives
            ' the outer loop, so i2/i3 come from trasp(11) and i5/i6 from trasp(9).
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(16))) _
                AndAlso (trasp(9) <> "") And (trasp(11) <> "") Then
                'Zaczecie petli "Statek" 17
                For i1 = 1 To Len(trasp(11)) / 4
                    i2 = CByte(Mid$(trasp(11), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(11), 4 * i1 - 1, 2))
                    For i4 = 1 To (Len(trasp(9)) / 4)
                        i5 = CByte(Mid$(trasp(9), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(9), 4 * i4 - 1, 2))
                        ' The stored radix order is the trasp(11) partner first, then the trasp(9)
                        ' partner, the reverse of the figure above.
                        If i2 = i5 And avrad(i3, i6) = 9 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "statek"
                            figtra(lp) = Right$(Str$(i2), 2)
                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                        End If
                        If i3 = i6 And av(i2, i5) = 9 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "statek"
                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                            figrad(lp) = Right$(Str$(i3), 2)
                        End If
                    Next i4
                Next i1
                ' Self-pairs are taken from trasp(9) here, while the previous figure took them
                ' from trasp(11).
                For i1 = 1 To Len(trasp(9)) / 4
                    i2 = CByte(Mid$(trasp(9), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(9), 4 * i1 - 1, 2))
                    For i4 = (i1 + 1) To (Len(trasp(9)) / 4)
                        i5 = CByte(Mid$(trasp(9), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(9), 4 * i4 - 1, 2))
                        If i2 = i5 And avrad(i3, i6) = 11 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "statek"
                            figtra(lp) = Right$(Str$(i2), 2)
                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                        End If
                        If i3 = i6 And av(i2, i5) = 11 Then
                            lp = lp + 1
                            If lp > 1000 Then
                                ReDim Preserve figpla(lp)
                                ReDim Preserve figtra(lp)
                                ReDim Preserve figrad(lp)
                            End If
                            figpla(lp) = "statek"
                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                            figrad(lp) = Right$(Str$(i3), 2)
                        End If
                    Next i4
                Next i1
                'koniec petli "Statek" 17
            End If

            ' Only trasp(8) is checked for content, and only trasp(8) is scanned in both loops
            ' below.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(17))) _
                AndAlso (trasp(8) <> "") And (trasp(8) <> "") Then
                'Zaczecie petli Lodz - 18         
                For i1 = 1 To Len(trasp(8)) / 4
                    i2 = CByte(Mid(trasp(8), 4 * i1 - 3, 2))
                    i3 = CByte(Mid(trasp(8), 4 * i1 - 1, 2))
                    ' This inner loop starts at 1, so each pair of distinct entries is visited in
                    ' both orders. The i1 <> i4 test below only removes the pairing of an entry
                    ' with itself.
                    For i4 = 1 To (Len(trasp(8)) / 4)
                        i5 = CByte(Mid(trasp(8), 4 * i4 - 3, 2))
                        i6 = CByte(Mid(trasp(8), 4 * i4 - 1, 2))
                        ' This block and the ones at 674 and 703 only set ok to 1 on a match. They
                        ' add nothing to figpla, so lp is the same after them.
                        If i1 <> i4 And ((i2 = i5 And avrad(i3, i6) = 8) Or (i3 = i6 And av(i2, i5) = 9)) Then
                            ' ok is only ever set to 1 in this method, never cleared. After these
                            ' loops it is 1 if any pairing matched, and otherwise it keeps the
                            ' value it had on entry.
                            ok = 1
                        End If
                    Next i4
                Next i1
                For i1 = 1 To Len(trasp(8)) / 4
                    i2 = CByte(Mid(trasp(8), 4 * i1 - 3, 2))
                    i3 = CByte(Mid(trasp(8), 4 * i1 - 1, 2))
                    For i4 = (i1 + 1) To (Len(trasp(8)) / 4)
                        i5 = CByte(Mid(trasp(8), 4 * i4 - 3, 2))
                        i6 = CByte(Mid(trasp(8), 4 * i4 - 1, 2))
                        ' And binds tighter than Or, so this reads as (i2 = i5 And avrad = 9) Or
                        ' (i3 = i6 And av = 8). That is the same grouping the parenthesised test
                        ' above writes out.
                        If (i2 = i5 And avrad(i3, i6) = 9 Or i3 = i6 And av(i2, i5) = 8) Then
                            ok = 1
                        End If
                    Next i4
                Next i1
                'koniec petli "Lodz" - 18
            End If

            ' Unlike the earlier blocks, the list checks sit inside this If. Each sub-search below
            ' tests the lists it needs on its own, so an empty list skips only the sub-searches
            ' that read it.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(18))) Then
                'Zaczecie petli "pudlo" 19
                If (trasp(3) <> "") And (trasp(14) <> "") Then
                    ' The outer two loops take two different trasp(14) entries, i1 and a later i4,
                    ' and the i7 loop adds one trasp(3) entry. The stored figure lists the three
                    ' planets in that order.
                    For i1 = 1 To (Len(trasp(14)) / 4)
                        i2 = CByte(Mid$(trasp(14), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(14), 4 * i1 - 1, 2))
                        For i4 = (i1 + 1) To (Len(trasp(14)) / 4)
                            i5 = CByte(Mid$(trasp(14), 4 * i4 - 3, 2))
                            i6 = CByte(Mid$(trasp(14), 4 * i4 - 1, 2))
                            For i7 = 1 To (Len(trasp(3)) / 4)
                                i8 = CByte(Mid$(trasp(3), 4 * i7 - 3, 2))
                                i9 = CByte(Mid$(trasp(3), 4 * i7 - 1, 2))
                                ' Three entries that share one radix planet need pairwise aspects
                                ' 17, 18 and 16 between their distinct transit planets (av). The
                                ' second test requires the same between radix planets (avrad) when
                                ' all three share one transit planet.
                                If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i5) = 17 And av(i2, i8) = 18 And av(i5, i8) = 16 Then
                                    ' Each match adds one entry. Nothing checks whether the same
                                    ' three planets were already stored by another sub-search of
                                    ' this figure.
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                    figrad(lp) = Right$(Str$(i3), 2)
                                End If
                                If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i6) = 17 And avrad(i3, i9) = 18 And avrad(i6, i9) = 16 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right$(Str$(i2), 2)
                                    figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                End If
                            Next i7
                        Next i4
                        ' i2 and i3 still hold the trasp(14) entry chosen by i1; this search
                        ' combines it with one trasp(16) and one trasp(3) entry. i4 and i7 are
                        ' reused as counters because the earlier i4 loop has already ended.
                        If trasp(16) <> "" Then
                            ' In this second shape the trasp(14) entry is combined with one
                            ' trasp(16) entry and one trasp(3) entry. The required pairwise
                            ' aspects are 3, 18 and 14, with the trasp(14) entry first in the
                            ' first two.
                            For i4 = 1 To (Len(trasp(16)) / 4)
                                i5 = CByte(Mid$(trasp(16), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(16), 4 * i4 - 1, 2))
                                For i7 = 1 To (Len(trasp(3)) / 4)
                                    i8 = CByte(Mid$(trasp(3), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(3), 4 * i7 - 1, 2))
                                    If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i5) = 3 And av(i2, i8) = 18 And av(i5, i8) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2)
                                    End If
                                    If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i6) = 3 And avrad(i3, i9) = 18 And avrad(i6, i9) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                    End If
                                Next i7
                            Next i4
                        End If
                        ' Only trasp(18) is tested here, because the If around this whole i1 loop
                        ' has already required trasp(3) to be non-empty.
                        If trasp(18) <> "" Then
                            For i4 = 1 To (Len(trasp(3)) / 4)
                                i5 = CByte(Mid$(trasp(3), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(3), 4 * i4 - 1, 2))
                                For i7 = 1 To (Len(trasp(18)) / 4)
                                    i8 = CByte(Mid$(trasp(18), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(18), 4 * i7 - 1, 2))
                                    ' Here i5/i6 come from trasp(3) and i8/i9 from trasp(18), the
                                    ' reverse of the list order in the block above, and the
                                    ' required aspects are 16, 3 and 14.
                                    If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i5) = 16 And av(i2, i8) = 3 And av(i5, i8) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2)
                                    End If
                                    If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i6) = 16 And avrad(i3, i9) = 3 And avrad(i6, i9) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                    End If
                                Next i7
                            Next i4
                        End If
                    Next i1
                End If

                'Sextyl & Kwadrat
                If trasp(14) <> "" And trasp(17) <> "" And trasp(18) <> "" Then
                    ' One entry from each of trasp(14), trasp(17) and trasp(18), all sharing one
                    ' planet in one chart, with the listed aspects between the three partners in
                    ' the other chart.
                    For i1 = 1 To (Len(trasp(14)) / 4)
                        ' Every loop here starts at 1, since the three lists are different. With 4
                        ' entries in each list the tests run 64 times.
                        i2 = CByte(Mid$(trasp(14), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(14), 4 * i1 - 1, 2))
                        For i4 = 1 To (Len(trasp(17)) / 4)
                            i5 = CByte(Mid$(trasp(17), 4 * i4 - 3, 2))
                            i6 = CByte(Mid$(trasp(17), 4 * i4 - 1, 2))
                            For i7 = 1 To (Len(trasp(18)) / 4)
                                i8 = CByte(Mid$(trasp(18), 4 * i7 - 3, 2))
                                i9 = CByte(Mid$(trasp(18), 4 * i7 - 1, 2))
                                ' All three transit planets must differ and all three radix
                                ' planets must be the same. The aspects required are 14 between
                                ' the trasp(14) and trasp(17) partners, 3 between trasp(14) and
                                ' trasp(18), and 16 between trasp(17) and trasp(18).
                                If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i5) = 14 And av(i2, i8) = 3 And av(i5, i8) = 16 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                    figrad(lp) = Right$(Str$(i3), 2)
                                End If
                                If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i6) = 14 And avrad(i3, i9) = 3 And avrad(i6, i9) = 16 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "pudło"
                                    figtra(lp) = Right$(Str$(i2), 2)
                                    figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                End If
                            Next i7
                        Next i4
                    Next i1
                End If

                'vblue boxes on trigons
                If trasp(16) <> "" Then
                    ' Each trasp(16) entry is tried once with a trasp(14)/trasp(17) pair and once
                    ' with a trasp(3)/trasp(18) pair.
                    For i1 = 1 To Len(trasp(16)) / 4
                        ' i2 and i3 hold the trasp(16) entry for both sub-searches below, and each
                        ' sub-search reuses i4 through i9 on its own.
                        i2 = CByte(Mid$(trasp(16), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(16), 4 * i1 - 1, 2))
                        If trasp(14) <> "" And trasp(17) <> "" Then
                            For i4 = 1 To (Len(trasp(14)) / 4)
                                i5 = CByte(Mid$(trasp(14), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(14), 4 * i4 - 1, 2))
                                For i7 = 1 To (Len(trasp(17)) / 4)
                                    i8 = CByte(Mid$(trasp(17), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(17), 4 * i7 - 1, 2))
                                    ' The trasp(16) entry comes first in each av test: it needs 3
                                    ' to the trasp(14) partner and 18 to the trasp(17) partner,
                                    ' and those two partners need 14 between them.
                                    If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i5) = 3 And av(i2, i8) = 18 And av(i5, i8) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2)
                                    End If
                                    If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i6) = 3 And avrad(i3, i9) = 18 And avrad(i6, i9) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                    End If
                                Next i7
                            Next i4
                        End If
                        If trasp(3) <> "" And trasp(18) <> "" Then
                            For i4 = 1 To (Len(trasp(3)) / 4)
                                i5 = CByte(Mid$(trasp(3), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(3), 4 * i4 - 1, 2))
                                For i7 = 1 To (Len(trasp(18)) / 4)
                                    i8 = CByte(Mid$(trasp(18), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(18), 4 * i7 - 1, 2))
                                    ' The trasp(3)/trasp(18) variant needs 14 from the trasp(16)
                                    ' partner to the trasp(3) partner, 17 to the trasp(18)
                                    ' partner, and 14 between those two.
                                    If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i5) = 14 And av(i2, i8) = 17 And av(i5, i8) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2)
                                    End If
                                    If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i6) = 14 And avrad(i3, i9) = 17 And avrad(i6, i9) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                    End If
                                Next i7
                            Next i4
                        End If
                    Next i1
                End If

                'Pudla na kwadratach
                If trasp(14) <> "" Then
                    ' Four loops pick two trasp(14) entries (i1 and a later i10) and two trasp(3)
                    ' entries (i4 and a later i7). Each unordered pair in each list is used once,
                    ' so with 4 entries per list the two tests run 6 × 6 = 36 times each.
                    For i1 = 1 To (Len(trasp(14)) / 4)
                        i2 = CByte(Mid$(trasp(14), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(14), 4 * i1 - 1, 2))
                        If trasp(3) <> "" Then
                            For i4 = 1 To (Len(trasp(3)) / 4)
                                i5 = CByte(Mid$(trasp(3), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(3), 4 * i4 - 1, 2))
                                For i7 = (i4 + 1) To (Len(trasp(3)) / 4)
                                    i8 = CByte(Mid$(trasp(3), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(3), 4 * i7 - 1, 2))
                                    For i10 = (i1 + 1) To (Len(trasp(14)) / 4)
                                        i11 = CByte(Mid$(trasp(14), 4 * i10 - 3, 2))
                                        i12 = CByte(Mid$(trasp(14), 4 * i10 - 1, 2))
                                        ' Four entries form a rectangle of two transit planets, T1
                                        ' = i2 and T2 = i5, and two radix planets, R1 = i3 and R2
                                        ' = i9. T1–R1 and T2–R2 come from trasp(14); T2–R1 and
                                        ' T1–R2 come from trasp(3). The sides within each chart
                                        ' are checked with avrad(R1, R2) = 18 and av(T1, T2) = 16.
                                        If i3 = i6 And i9 = i12 And i3 <> i9 And i6 <> i12 And i2 = i8 And i5 = i11 And i2 <> i5 And i8 <> i11 And avrad(i3, i9) = 18 And av(i2, i5) = 16 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "pudło"
                                            ' Both pairs are stored in the order their entries
                                            ' supplied them, not sorted. The same rectangle
                                            ' reached through a different choice of entries gives
                                            ' a separate entry.
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                        End If
                                        ' Same rectangle with the roles swapped: here i2 = i5 and
                                        ' i3 = i9, so the transit planets are i2 and i8 and the
                                        ' radix planets are i3 and i6.
                                        If i2 = i5 And i8 = i11 And i2 <> i8 And i5 <> i11 And i3 = i9 And i6 = i12 And i3 <> i6 And i9 <> i12 And av(i2, i8) = 18 And avrad(i3, i6) = 16 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "pudło"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i8), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                                        End If
                                    Next i10
                                Next i7
                                ' This is still inside the i4 loop, so i5/i6 are still the
                                ' trasp(3) entry chosen by i4. i7 and i10 are reused to pick one
                                ' trasp(17) and one trasp(16) entry, each starting at 1, which
                                ' gives every combination.
                                If trasp(16) <> "" And trasp(17) <> "" Then
                                    For i7 = 1 To (Len(trasp(17)) / 4)
                                        i8 = CByte(Mid$(trasp(17), 4 * i7 - 3, 2))
                                        i9 = CByte(Mid$(trasp(17), 4 * i7 - 1, 2))
                                        For i10 = 1 To (Len(trasp(16)) / 4)
                                            i11 = CByte(Mid$(trasp(16), 4 * i10 - 3, 2))
                                            i12 = CByte(Mid$(trasp(16), 4 * i10 - 1, 2))
                                            ' Four orientations are tried, because which entries
                                            ' share a transit planet and which share a radix
                                            ' planet depends on the data. In two of them the radix
                                            ' pair needs 14 and the transit pair 18; in the other
                                            ' two it is the reverse. The tests are separate Ifs,
                                            ' so more than one can store an entry.
                                            If i3 = i6 And i9 = i12 And i3 <> i9 And i6 <> i12 And i2 = i8 And i5 = i11 And i2 <> i5 And i8 <> i11 And avrad(i3, i9) = 14 And av(i2, i5) = 18 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                                figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                            End If
                                            If i2 = i5 And i8 = i11 And i2 <> i8 And i5 <> i11 And i3 = i9 And i6 = i12 And i3 <> i6 And i9 <> i12 And av(i2, i8) = 14 And avrad(i3, i6) = 18 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i8), 2)
                                                figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                                            End If
                                            If i3 = i9 And i6 = i12 And i3 <> i6 And i9 <> i12 And i2 = i5 And i8 = i11 And i2 <> i8 And i5 <> i11 And avrad(i3, i6) = 14 And av(i2, i8) = 18 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i8), 2)
                                                figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                                            End If
                                            If i2 = i8 And i5 = i11 And i2 <> i5 And i8 <> i11 And i3 = i6 And i9 = i12 And i3 <> i9 And i6 <> i12 And av(i2, i5) = 14 And avrad(i3, i9) = 18 Then
                                                lp = lp + 1
                                                If lp > 1000 Then
                                                    ReDim Preserve figpla(lp)
                                                    ReDim Preserve figtra(lp)
                                                    ReDim Preserve figrad(lp)
                                                End If
                                                figpla(lp) = "pudło"
                                                figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                                figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                            End If
                                        Next i10
                                    Next i7
                                End If
                            Next i4
                        End If
                    Next i1
                End If

                ' Two entries come from trasp(3) (i1 and a later i10) and one each from trasp(18)
                ' and trasp(16). Both orientations need aspect 14 inside each chart.
                If (trasp(3) <> "") And (trasp(16) <> "") And (trasp(18) <> "") Then
                    'Zaczecie petli "pudlo" 19c
                    For i1 = 1 To Len(trasp(3)) / 4
                        i2 = CByte(Mid$(trasp(3), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(3), 4 * i1 - 1, 2))
                        For i4 = 1 To Len(trasp(18)) / 4
                            i5 = CByte(Mid$(trasp(18), 4 * i4 - 3, 2))
                            i6 = CByte(Mid$(trasp(18), 4 * i4 - 1, 2))
                            For i7 = 1 To (Len(trasp(16)) / 4)
                                i8 = CByte(Mid$(trasp(16), 4 * i7 - 3, 2))
                                i9 = CByte(Mid$(trasp(16), 4 * i7 - 1, 2))
                                For i10 = i1 + 1 To (Len(trasp(3)) / 4)
                                    i11 = CByte(Mid$(trasp(3), 4 * i10 - 3, 2))
                                    i12 = CByte(Mid$(trasp(3), 4 * i10 - 1, 2))
                                    ' Same rectangle shape as at 477. Entries i1 and i10 give
                                    ' T1–R1 and T2–R2 from trasp(3), i4 gives T2–R1 from
                                    ' trasp(18), and i7 gives T1–R2 from trasp(16).
                                    If i3 = i6 And i9 = i12 And i3 <> i9 And i6 <> i12 And i2 = i8 And i5 = i11 And i2 <> i5 And i8 <> i11 And avrad(i3, i9) = 14 And av(i2, i5) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                    End If
                                    ' This is the transposed rectangle: here the trasp(3) entry i1
                                    ' shares its transit planet with the trasp(18) entry and its
                                    ' radix planet with the trasp(16) entry.
                                    If i2 = i5 And i8 = i11 And i2 <> i8 And i5 <> i11 And i3 = i9 And i6 = i12 And i3 <> i6 And i9 <> i12 And av(i2, i8) = 14 And avrad(i3, i6) = 14 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                                    End If
                                Next i10
                            Next i7
                        Next i4
                    Next i1
                    'end of 'Zaczecie petli "pudlo" 19c
                End If

                ' All four lists must have entries. One entry is taken from each list with every
                ' loop starting at 1, so the tests run once for each combination; 5 entries per
                ' list gives 625.
                If (trasp(3) <> "") And (trasp(14) <> "") And (trasp(17) <> "") And (trasp(18) <> "") Then
                    'Zaczecie petli "pudlo" 19d
                    For i1 = 1 To Len(trasp(17)) / 4
                        i2 = CByte(Mid$(trasp(17), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(17), 4 * i1 - 1, 2))
                        For i4 = 1 To Len(trasp(18)) / 4
                            i5 = CByte(Mid$(trasp(18), 4 * i4 - 3, 2))
                            i6 = CByte(Mid$(trasp(18), 4 * i4 - 1, 2))
                            For i7 = 1 To (Len(trasp(14)) / 4)
                                i8 = CByte(Mid$(trasp(14), 4 * i7 - 3, 2))
                                i9 = CByte(Mid$(trasp(14), 4 * i7 - 1, 2))
                                For i10 = 1 To (Len(trasp(3)) / 4)
                                    i11 = CByte(Mid$(trasp(3), 4 * i10 - 3, 2))
                                    i12 = CByte(Mid$(trasp(3), 4 * i10 - 1, 2))
                                    ' Same shape again: T1–R1 from trasp(17), T2–R1 from
                                    ' trasp(18), T1–R2 from trasp(14) and T2–R2 from trasp(3).
                                    If i3 = i6 And i9 = i12 And i3 <> i9 And i6 <> i12 And i2 = i8 And i5 = i11 And i2 <> i5 And i8 <> i11 And avrad(i3, i9) = 14 And av(i2, i5) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                    End If
                                    If i2 = i5 And i8 = i11 And i2 <> i8 And i5 <> i11 And i3 = i9 And i6 = i12 And i3 <> i6 And i9 <> i12 And av(i2, i8) = 14 And avrad(i3, i6) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                                    End If
                                    ' The four tests differ only in which entries share a transit
                                    ' planet and which share a radix planet. In every one of them,
                                    ' one chart's side needs 14 and the other's needs 16.
                                    If i3 = i9 And i6 = i12 And i3 <> i6 And i9 <> i12 And i2 = i5 And i8 = i11 And i2 <> i8 And i5 <> i11 And avrad(i3, i6) = 14 And av(i2, i8) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i8), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2)
                                    End If
                                    If i2 = i8 And i5 = i11 And i2 <> i5 And i8 <> i11 And i3 = i6 And i9 = i12 And i3 <> i9 And i6 <> i12 And av(i2, i5) = 14 And avrad(i3, i9) = 16 Then
                                        lp = lp + 1
                                        If lp > 1000 Then
                                            ReDim Preserve figpla(lp)
                                            ReDim Preserve figtra(lp)
                                            ReDim Preserve figrad(lp)
                                        End If
                                        figpla(lp) = "pudło"
                                        figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                        figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                    End If
                                Next i10
                            Next i7
                        Next i4
                    Next i1
                    'end of petli "pudlo" 19d
                End If
            End If

            ' Cross-list pairs need avrad 14 on a shared transit planet or av 17 on a shared radix
            ' planet. Pairs within trasp(14) further down swap these to 17 and 14.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(19))) _
                AndAlso
                (trasp(14) <> "") And (trasp(17) <> "") Then
                'Klatki  21
                For i1 = 1 To Len(trasp(17)) / 4
                    i2 = CByte(Mid$(trasp(17), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(17), 4 * i1 - 1, 2))
                    For i4 = 1 To (Len(trasp(14)) / 4)
                        i5 = CByte(Mid$(trasp(14), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(14), 4 * i4 - 1, 2))
                        If i1 <> i4 And ((i2 = i5 And avrad(i3, i6) = 14) Or (i3 = i6 And av(i2, i5) = 17)) Then
                            ok = 1
                        End If
                    Next i4
                Next i1
                For i1 = 1 To (Len(trasp(14)) / 4)
                    i2 = CByte(Mid$(trasp(14), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(14), 4 * i1 - 1, 2))
                    For i4 = (i1 + 1) To (Len(trasp(14)) / 4)
                        i5 = CByte(Mid$(trasp(14), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(14), 4 * i4 - 1, 2))
                        ' The precedence works as in the trasp(8) loop: each And pair is grouped
                        ' before the Or is applied.
                        If (i2 = i5 And avrad(i3, i6) = 17 Or i3 = i6 And av(i2, i5) = 14) Then
                            ok = 1
                        End If
                    Next i4
                Next i1
            End If

            ' This block mirrors the one above with trasp(16) in place of trasp(17). Cross-list
            ' pairs need 16 or 14, and pairs within trasp(16) need 14 or 16.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(20))) _
                AndAlso
                (trasp(14) <> "") And (trasp(16) <> "") Then
                'Zamki  22
                For i1 = 1 To Len(trasp(14)) / 4
                    i2 = CByte(Mid$(trasp(14), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(14), 4 * i1 - 1, 2))
                    For i4 = 1 To (Len(trasp(16)) / 4)
                        i5 = CByte(Mid$(trasp(16), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(16), 4 * i4 - 1, 2))
                        If i1 <> i4 And ((i2 = i5 And avrad(i3, i6) = 16) Or (i3 = i6 And av(i2, i5) = 14)) Then
                            ok = 1
                        End If
                    Next i4
                Next i1
                For i1 = 1 To Len(trasp(16)) / 4
                    i2 = CByte(Mid$(trasp(16), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(16), 4 * i1 - 1, 2))
                    For i4 = i1 + 1 To (Len(trasp(16)) / 4)
                        i5 = CByte(Mid$(trasp(16), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(16), 4 * i4 - 1, 2))
                        If (i2 = i5 And avrad(i3, i6) = 14 Or i3 = i6 And av(i2, i5) = 16) Then
                            ok = 1
                        End If
                    Next i4
                Next i1
            End If

            ' Each branch of this search fixes a different mix of trasp(9) and trasp(11) entries.
            ' Every entry it stores holds one of three shapes: three transit and two radix
            ' planets, two transit and three radix planets, or one shared planet with four
            ' partners.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(21))) _
                AndAlso
                (trasp(9) <> "") And (trasp(11) <> "") Then
                'Zaczecie petli WIENIEC 23
                For i1 = 1 To Len(trasp(9)) / 4
                    ' Six nested loops. With n entries in each of trasp(9) and trasp(11), the test
                    ' at 750 runs on the order of n^6 / 4 times, about 250,000 for n = 10.
                    i2 = CByte(Mid$(trasp(9), 4 * i1 - 3, 2))
                    i3 = CByte(Mid$(trasp(9), 4 * i1 - 1, 2))
                    For i4 = 1 To (Len(trasp(11)) / 4)
                        i5 = CByte(Mid$(trasp(11), 4 * i4 - 3, 2))
                        i6 = CByte(Mid$(trasp(11), 4 * i4 - 1, 2))
                        ' i7 starts after i1, so the two trasp(9) entries chosen here differ and
                        ' each unordered pair is visited once.
                        For i7 = (i1 + 1) To (Len(trasp(9)) / 4)
                            i8 = CByte(Mid$(trasp(9), 4 * i7 - 3, 2))
                            i9 = CByte(Mid$(trasp(9), 4 * i7 - 1, 2))
                            For i10 = 1 To (Len(trasp(11)) / 4)
                                i11 = CByte(Mid$(trasp(11), 4 * i10 - 3, 2))
                                i12 = CByte(Mid$(trasp(11), 4 * i10 - 1, 2))
                                ' i13 and the later i16 choose a second distinct pair of trasp(9)
                                ' entries. Together with the trasp(11) entry at i10, they supply
                                ' the three links to the second planet.
                                For i13 = 1 To (Len(trasp(9)) / 4)
                                    i14 = CByte(Mid$(trasp(9), 4 * i13 - 3, 2))
                                    i15 = CByte(Mid$(trasp(9), 4 * i13 - 1, 2))
                                    For i16 = (i13 + 1) To (Len(trasp(9)) / 4)
                                        i17 = CByte(Mid$(trasp(9), 4 * i16 - 3, 2))
                                        i18 = CByte(Mid$(trasp(9), 4 * i16 - 1, 2))
                                        ' Three transit planets, T1 = i2, T2 = i5 and T3 = i8, are
                                        ' each linked to both radix planets, R1 = i3 and R2 = i12.
                                        ' Entries i1, i4 and i7 give the links to R1; entries i10,
                                        ' i13 and i16 give the links to R2. The test also needs
                                        ' avrad(R1, R2) = 11 and aspects 9, 11 and 11 among the
                                        ' transit planets.
                                        If i2 <> i5 And i5 <> i8 And i2 <> i8 And i2 = i11 And i5 = i14 And i8 = i17 And i11 <> i14 And i14 <> i17 And i11 <> i17 And i3 = i6 And i3 = i9 And i6 = i9 And i3 <> i12 And i6 <> i15 And i9 <> i18 And i12 = i15 And i15 = i18 And i12 = i18 And avrad(i3, i12) = 11 And av(i2, i5) = 9 And av(i2, i8) = 11 And av(i5, i8) = 11 Then
                                            ' Only i3 and i12 are stored as radix planets, because
                                            ' the test has already made i6 and i9 equal to i3, and
                                            ' i15 and i18 equal to i12.
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i12), 2)
                                        End If
                                        ' Mirror case: one pair of transit planets, i2 and i11, is
                                        ' linked to the three radix planets i3, i6 and i9.
                                        If i3 <> i6 And i6 <> i9 And i3 <> i9 And i3 = i12 And i6 = i15 And i9 = i18 And i12 <> i15 And i15 <> i18 And i12 <> i18 And i2 = i5 And i2 = i8 And i5 = i8 And i2 <> i11 And i5 <> i14 And i8 <> i17 And i11 = i14 And i14 = i17 And i11 = i17 And av(i2, i11) = 11 And avrad(i3, i6) = 9 And avrad(i3, i9) = 11 And avrad(i6, i9) = 11 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i11), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i16
                                Next i13
                            Next i10
                            ' This loop replaces the trasp(11) entry of the second triple with a
                            ' trasp(9) pair (i10 and a later i13) and moves the trasp(11) entry to
                            ' i16. The aspect order also changes, to 11, 11 and 9 instead of 9, 11
                            ' and 11.
                            For i10 = 1 To (Len(trasp(9)) / 4)
                                i11 = CByte(Mid$(trasp(9), 4 * i10 - 3, 2))
                                i12 = CByte(Mid$(trasp(9), 4 * i10 - 1, 2))
                                For i13 = (i10 + 1) To (Len(trasp(9)) / 4)
                                    i14 = CByte(Mid$(trasp(9), 4 * i13 - 3, 2))
                                    i15 = CByte(Mid$(trasp(9), 4 * i13 - 1, 2))
                                    For i16 = 1 To (Len(trasp(11)) / 4)
                                        i17 = CByte(Mid$(trasp(11), 4 * i16 - 3, 2))
                                        i18 = CByte(Mid$(trasp(11), 4 * i16 - 1, 2))
                                        If i2 <> i5 And i5 <> i8 And i2 <> i8 And i2 = i11 And i5 = i14 And i8 = i17 And i11 <> i14 And i14 <> i17 And i11 <> i17 And i3 = i6 And i3 = i9 And i6 = i9 And i3 <> i12 And i6 <> i15 And i9 <> i18 And i12 = i15 And i15 = i18 And i12 = i18 And avrad(i3, i12) = 11 And av(i2, i5) = 11 And av(i2, i8) = 11 And av(i5, i8) = 9 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i12), 2)
                                        End If
                                        If i3 <> i6 And i6 <> i9 And i3 <> i9 And i3 = i12 And i6 = i15 And i9 = i18 And i12 <> i15 And i15 <> i18 And i12 <> i18 And i2 = i5 And i2 = i8 And i5 = i8 And i2 <> i11 And i5 <> i14 And i8 <> i17 And i11 = i14 And i14 = i17 And i11 = i17 And av(i2, i11) = 11 And avrad(i3, i6) = 11 And avrad(i3, i9) = 11 And avrad(i6, i9) = 9 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i11), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i16
                                Next i13
                            Next i10
                        Next i7
                        ' i7 now runs over later trasp(11) entries, so the triple here is one
                        ' trasp(9) entry plus two distinct trasp(11) entries. i10, later than i1,
                        ' then adds a second trasp(9) entry.
                        For i7 = (i4 + 1) To (Len(trasp(11)) / 4)
                            i8 = CByte(Mid$(trasp(11), 4 * i7 - 3, 2))
                            i9 = CByte(Mid$(trasp(11), 4 * i7 - 1, 2))
                            For i10 = (i1 + 1) To (Len(trasp(9)) / 4)
                                i11 = CByte(Mid$(trasp(9), 4 * i10 - 3, 2))
                                i12 = CByte(Mid$(trasp(9), 4 * i10 - 1, 2))
                                ' Four entries around one shared planet: a shared radix planet
                                ' with four distinct transit partners, or the reverse at 827. No
                                ' aspect among the four partners is tested here.
                                If i3 = i6 And i6 = i9 And i9 = i12 And i2 <> i5 And i5 <> i8 And i8 <> i11 And i2 <> i8 And i2 <> i11 And i5 <> i11 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "wieniec"
                                    figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2) & Right$(Str$(i11), 2)
                                    figrad(lp) = Right$(Str$(i3), 2)
                                End If
                                ' This mirrors the test above: one transit planet is shared by
                                ' four entries with four distinct radix partners. It is stored as
                                ' one transit code and four radix codes.
                                If i2 = i5 And i5 = i8 And i8 = i11 And i3 <> i6 And i6 <> i9 And i9 <> i12 And i3 <> i9 And i3 <> i12 And i6 <> i12 Then
                                    lp = lp + 1
                                    If lp > 1000 Then
                                        ReDim Preserve figpla(lp)
                                        ReDim Preserve figtra(lp)
                                        ReDim Preserve figrad(lp)
                                    End If
                                    figpla(lp) = "wieniec"
                                    figtra(lp) = Right$(Str$(i2), 2)
                                    figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2) & Right$(Str$(i12), 2)
                                End If
                            Next i10
                            ' The second triple here is two distinct trasp(11) entries (i10 and a
                            ' later i13) and one trasp(9) entry (i16). Unlike the earlier tests of
                            ' this figure, none of the tests in this loop checks an aspect, only
                            ' which planets are equal and which differ.
                            For i10 = 1 To (Len(trasp(11)) / 4)
                                i11 = CByte(Mid$(trasp(11), 4 * i10 - 3, 2))
                                i12 = CByte(Mid$(trasp(11), 4 * i10 - 1, 2))
                                For i13 = (i10 + 1) To (Len(trasp(11)) / 4)
                                    i14 = CByte(Mid$(trasp(11), 4 * i13 - 3, 2))
                                    i15 = CByte(Mid$(trasp(11), 4 * i13 - 1, 2))
                                    For i16 = 1 To (Len(trasp(9)) / 4)
                                        i17 = CByte(Mid$(trasp(9), 4 * i16 - 3, 2))
                                        i18 = CByte(Mid$(trasp(9), 4 * i16 - 1, 2))
                                        If i3 = i6 And i6 = i9 And i3 = i9 And i3 <> i12 And i6 <> i15 And i9 <> i18 And i12 = i15 And i15 = i18 And i12 = i18 And i2 = i11 And i5 = i14 And i8 = i17 And i2 <> i5 And i5 <> i8 And i2 <> i8 And i11 <> i14 And i14 <> i17 And i11 <> i17 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i12), 2)
                                        ElseIf i3 = i6 And i6 = i9 And i3 = i9 And i3 <> i12 And i6 <> i15 And i9 <> i18 And i12 = i15 And i15 = i18 And i12 = i18 And i2 = i11 And i5 = i14 And i8 = i17 And i2 <> i5 And i5 <> i8 And i2 <> i8 And i11 <> i14 And i14 <> i17 And i11 <> i17 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i12), 2)
                                        End If
                                        ' This is an independent If, so the mirror case is tested
                                        ' even when the branch above has just stored an entry.
                                        If i2 = i5 And i5 = i8 And i2 = i8 And i2 <> i11 And i5 <> i14 And i8 <> i17 And i11 = i14 And i14 = i17 And i11 = i17 And i3 = i12 And i6 = i15 And i9 = i18 And i3 <> i6 And i6 <> i9 And i3 <> i9 And i12 <> i15 And i15 <> i18 And i12 <> i18 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "wieniec"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i11), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i16
                                Next i13
                            Next i10
                        Next i7
                    Next i4
                Next i1
                'koniec petli WIENIEC 23
            End If

            ' The hard-rectangle searches further down are nested inside this If, so they run only
            ' when this condition holds as well as their own.
            If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                (horoskop = "figuryTranzyt" And chkFigura_fig(22))) Then

                If (trasp(14) <> "") Then
                    ' ls marks where this block's entries begin, so the removal of repeats and the
                    ' compaction below touch only cage entries made here and leave earlier figures
                    ' alone.
                    ls = lp
                    ' Each trasp(14) entry seeds one candidate chain. A seed that yields an
                    ' accepted cage keeps its slot and any other gives it back, so lp rises by at
                    ' most one per entry in this loop.
                    For i1 = 1 To Len(trasp(14)) / 4
                        ' An entry is reserved before its chain is known; the decrements at 952
                        ' and 995 give it back when no cage results.
                        lp = lp + 1
                        If lp > 1000 Then
                            ReDim Preserve figpla(lp)
                            ReDim Preserve figtra(lp)
                            ReDim Preserve figrad(lp)
                            ' a is the only local array resized here, because the sort below
                            ' writes a(lp). None of the searches above uses a.
                            ReDim Preserve a(lp)
                        End If
                        ' The seed pair is parsed into i2 and i3 so the closing test can check
                        ' both original planets after the chain has moved on.
                        i2 = CByte(Mid$(trasp(14), 4 * i1 - 3, 2))
                        i3 = CByte(Mid$(trasp(14), 4 * i1 - 1, 2))
                        ' Copied as the raw two characters from trasp, unlike the Right$(Str$())
                        ' codes appended later. The strings are rebuilt by the sort at 972 only
                        ' when a cage is accepted.
                        figtra(lp) = Mid$(trasp(14), 4 * i1 - 3, 2)
                        figrad(lp) = Mid$(trasp(14), 4 * i1 - 1, 2)
                        ' The chain starts at whichever planet of the pair comes first going
                        ' forward. That is the transit planet when s(i2) is below sA(i3) by less
                        ' than 180 degrees, otherwise the radix planet. zet0 keeps the start
                        ' longitude and zet the current end. wyraz0 and wyraz record which chart
                        ' the first and latest planets belong to, and l holds the latest planet
                        ' code.
                        If s(i2) < sA(i3) And Math.Abs(s(i2) - sA(i3)) < 180 Then
                            ' For example, with s(i2) = 40 and sA(i3) = 130 the gap is 90, so the
                            ' transit planet leads: zet0 = 40 and zet = 130, and the chain
                            ' continues from radix planet i3. With s(i2) = 350 and sA(i3) = 10
                            ' this test fails, so zet0 = 10 and zet = 350.
                            zet0 = s(i2)
                            zet = sA(i3)
                            wyraz0 = "tranzyt"
                            wyraz = "radix"
                            l = i3
                        Else
                            zet0 = sA(i3)
                            zet = s(i2)
                            wyraz0 = "radix"
                            wyraz = "tranzyt"
                            ' In this branch the chain ends at the transit planet. The first pass
                            ' therefore tests transit neighbours with av and radix neighbours with
                            ' avtra.
                            l = i2
                        End If
                        ' At most six extension passes (j4 = 3 To 8). Each pass scans all 18
                        ' planet codes for a planet in aspect 14 with the current end l that lies
                        ' ahead of zet.
                        For j4 = 3 To 8
                            ' j3 holds the combined length before this pass. Each append adds two
                            ' characters, so an unchanged total after the pass means nothing was
                            ' added.
                            j3 = Len(figtra(lp)) + Len(figrad(lp))
                            ' Every code from 1 to 18 is tried in order, and more than one can be
                            ' appended in a single pass. zet and l move as soon as a match is
                            ' found, so the tests for later j5 measure from the newest end.
                            For j5 = 1 To 18
                                If wyraz = "tranzyt" Then
                                    ' "Ahead" means within 180 degrees forward of zet, counting
                                    ' the wrap at 360. With zet = 350, a planet at 20 qualifies:
                                    ' 20 < 350 and the gap of 330 exceeds 180. With zet = 100, a
                                    ' planet at 10 does not, because it lies 90 behind.
                                    If av(j5, l) = 14 And ((s(j5) > zet And Math.Abs(zet - s(j5)) < 180) Or (s(j5) < zet And Math.Abs(s(j5) - zet) > 180)) Then
                                        wyraz = "tranzyt"
                                        figtra(lp) = figtra(lp) & Right$(Str$(j5), 2)
                                        ' zet moves to the new planet's longitude, so the next
                                        ' candidate must lie ahead of this one. The chain can only
                                        ' advance around the circle.
                                        zet = s(j5)
                                        l = j5
                                    End If
                                    ' avtra is indexed (transit planet, radix planet) throughout
                                    ' this block; l is a transit planet in this branch, so it goes
                                    ' first. Both tests can fire for one j5, and the second then
                                    ' measures from the l and zet just updated by the first.
                                    If avtra(l, j5) = 14 And ((sA(j5) > zet And Math.Abs(zet - sA(j5)) < 180) Or (sA(j5) < zet And Math.Abs(sA(j5) - zet) > 180)) Then
                                        wyraz = "radix"
                                        figrad(lp) = figrad(lp) & Right$(Str$(j5), 2)
                                        zet = sA(j5)
                                        l = j5
                                    End If
                                Else
                                    ' Here l is a radix planet, so the transit candidate j5 goes
                                    ' first in avtra, and radix neighbours are tested with avrad.
                                    If avtra(j5, l) = 14 And ((s(j5) > zet And Math.Abs(zet - s(j5)) < 180) Or (s(j5) < zet And Math.Abs(s(j5) - zet) > 180)) Then
                                        wyraz = "tranzyt"
                                        figtra(lp) = figtra(lp) & Right$(Str$(j5), 2)
                                        zet = s(j5)
                                        l = j5
                                    End If
                                    If avrad(l, j5) = 14 And ((sA(j5) > zet And Math.Abs(zet - sA(j5)) < 180) Or (sA(j5) < zet And Math.Abs(sA(j5) - zet) > 180)) Then
                                        wyraz = "radix"
                                        figrad(lp) = figrad(lp) & Right$(Str$(j5), 2)
                                        zet = sA(j5)
                                        l = j5
                                    End If
                                End If
                            Next j5
                            ' A pass with no growth clears wyraz, and the next statement treats
                            ' that as a dead chain. A chain that grows in all six passes leaves
                            ' the loop with wyraz still set.
                            If Len(figtra(lp)) + Len(figrad(lp)) = j3 Then wyraz = ""
                            ' If wyraz is empty after scanning j5 = 1..18, the reserved entry is
                            ' given back and this chain ends.
                            If wyraz = "" Then
                                ' Releasing the slot here keeps the later ElseIf wyraz <> ""
                                ' branch from firing for this chain, so a slot is never given back
                                ' twice.
                                lp = lp - 1
                                Exit For
                            End If
                        Next j4
                        ' A cage is accepted only if the start zet0 lies within 180 degrees ahead
                        ' of the end zet, and the last planet closes the loop. Closing needs
                        ' aspect 14 to the starting planet and aspect 17 to that planet's partner
                        ' from the original trasp(14) entry. The four branches choose av, avtra or
                        ' avrad according to which chart the first (wyraz0) and last (wyraz)
                        ' planets belong to.
                        If i = 9 And wyraz <> "" And ((zet0 > zet And Math.Abs(zet - zet0) < 180) Or (zet0 < zet And Math.Abs(zet0 - zet) > 180)) Then
                            If wyraz = "tranzyt" And wyraz0 = "tranzyt" And av(l, i2) = 14 And avtra(l, i3) = 17 Then
                                figpla(lp) = "klatka"
                            ElseIf wyraz = "tranzyt" And wyraz0 = "radix" And avtra(l, i3) = 14 And av(l, i2) = 17 Then
                                figpla(lp) = "klatka"
                            ElseIf wyraz = "radix" And wyraz0 = "tranzyt" And avtra(i2, l) = 14 And avrad(i3, l) = 17 Then
                                figpla(lp) = "klatka"
                            ElseIf wyraz = "radix" And wyraz0 = "radix" And avrad(i3, l) = 14 And avtra(i2, l) = 17 Then
                                figpla(lp) = "klatka"
                            Else
                                figpla(lp) = ""
                            End If
                            If figpla(lp) = "klatka" Then
                                ' The slot's scratch string is cleared first, because the sort
                                ' builds its result by appending.
                                a(lp) = ""
                                'k=długosc najmniejszego kola
                                k1 = 0
                                ' Rewrites figrad in ascending code order by repeated minimum:
                                ' each pass picks the smallest code above the previous one, k1.
                                ' For example, " 7 212" holds 7, 2 and 12 and becomes " 2 712".
                                ' Codes are assumed to lie in 1..18; a pass that finds nothing
                                ' larger keeps k2 = 18 and appends "18".
                                For j1 = 1 To Len(figrad(lp)) / 2  'dlugosc figrad l=Len
                                    k2 = 18
                                    For j2 = 1 To Len(figrad(lp)) / 2
                                        ' CByte accepts the space-padded form, so " 7" parses as
                                        ' 7.
                                        i = CByte(Mid$(figrad(lp), 2 * j2 - 1, 2))
                                        If i < k2 And i > k1 Then k2 = i
                                    Next j2
                                    a(lp) = a(lp) & Right$(Str$(k2), 2)
                                    k1 = k2
                                Next j1
                                ' Sorting makes the same cage, reached from a different starting
                                ' entry, produce identical strings, which the text comparison at
                                ' 1004 relies on. It also rewrites the first code, copied raw from
                                ' trasp at 905, into the Right$(Str$()) form.
                                figrad(lp) = a(lp)
                                ' The same minimum-selection sort is then applied to the transit
                                ' codes, reusing the scratch string a(lp).
                                a(lp) = ""
                                k1 = 0
                                For j1 = 1 To Len(figtra(lp)) / 2
                                    k2 = 18
                                    For j2 = 1 To Len(figtra(lp)) / 2
                                        i = CByte(Mid(figtra(lp), 2 * j2 - 1, 2))
                                        If i < k2 And i > k1 Then k2 = i
                                    Next j2
                                    a(lp) = a(lp) & Right$(Str$(k2), 2)
                                    k1 = k2
                                Next j1
                                ' After both rewrites, figtra and figrad of a cage are in
                                ' ascending code order. Two cages with the same planets therefore
                                ' compare equal as text in the duplicate removal below.
                                figtra(lp) = a(lp)
                            Else
                                ' A chain that reached the closing test but matched none of the
                                ' four branches is given back here.
                                lp = lp - 1
                            End If
                        ElseIf wyraz <> "" Then
                            ' A chain that survived its passes but failed the acceptance condition
                            ' above is given back here. Chains that died during the passes have
                            ' already released their slot.
                            lp = lp - 1
                        End If
                    Next i1
                    'przeniesienie klatkowych figur
                    For j1 = ls + 1 To lp
                        ' Each new cage entry is compared with every later one, so the work grows
                        ' with the square of their number. The first of two equal entries stays
                        ' and later copies are blanked.
                        For j2 = j1 + 1 To lp
                            ' Entries already blanked are skipped as references. A later entry
                            ' with the same figrad and figtra gets figpla = "" and is dropped by
                            ' the compaction below.
                            If figpla(j1) = "" Then Continue For
                            'wyrzucanie 2 identycznych figur
                            If figrad(j1) = figrad(j2) And figtra(j1) = figtra(j2) Then figpla(j2) = ""
                        Next j2
                    Next j1
                    ' Compaction keeps the surviving entries in their original order, moves them
                    ' down to start at ls + 1, and sets lp to the last kept index. Slots between
                    ' the new lp and the old one are left as they were.
                    j2 = ls
                    ' For example, with ls = 10, lp = 14 and slot 12 blanked, slots 11, 13 and 14
                    ' move to 11, 12 and 13, and lp becomes 13.
                    For j1 = ls + 1 To lp
                        If figpla(j1) <> "" Then
                            j2 = j2 + 1
                            figpla(j2) = figpla(j1)
                            figrad(j2) = figrad(j1)
                            figtra(j2) = figtra(j1)
                        End If
                    Next j1
                    ' Every slot from ls + 1 to the new lp now holds a distinct cage, and the
                    ' searches that follow append after it.
                    lp = j2
                End If

                'Zaczecie petli "Fajka" 26
                If (horoskop = "tranzyty" Or horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or
                  (horoskop = "figuryTranzyt" And chkFigura_fig(23))) Then
                    ' Three sub-searches follow, each pairing two of trasp(7), trasp(13) and
                    ' trasp(15). All of them name their finds "twardy prostokąt".
                    If (trasp(13) <> "") And (trasp(15) <> "") Then
                        For i1 = 1 To Len(trasp(15)) / 4
                            i2 = CByte(Mid$(trasp(15), 4 * i1 - 3, 2))
                            i3 = CByte(Mid$(trasp(15), 4 * i1 - 1, 2))
                            ' trasp(13) is a different list, so this loop starts at 1 and each
                            ' trasp(15) entry meets each trasp(13) entry once.
                            For i4 = 1 To Len(trasp(13)) / 4
                                i5 = CByte(Mid$(trasp(13), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(13), 4 * i4 - 1, 2))
                                ' The trasp(7) entry is added only when that list has entries. The
                                ' rectangle search after this If runs either way, because it needs
                                ' only trasp(15) and trasp(13).
                                If trasp(7) <> "" Then
                                    For i7 = 1 To (Len(trasp(7)) / 4)
                                        i8 = CByte(Mid$(trasp(7), 4 * i7 - 3, 2))
                                        i9 = CByte(Mid$(trasp(7), 4 * i7 - 1, 2))
                                        ' Three entries sharing one radix planet with distinct
                                        ' transit planets, using av aspects 13, 15 and 7 between
                                        ' them. The next test is the same with the charts swapped.
                                        If i2 <> i5 And i5 <> i8 And i2 <> i8 And i3 = i6 And i6 = i9 And i3 = i9 And av(i2, i8) = 13 And av(i5, i8) = 15 And av(i2, i5) = 7 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2) & Right$(Str$(i8), 2)
                                            figrad(lp) = Right$(Str$(i3), 2)
                                        End If
                                        ' In the radix-side version the shared planet is the
                                        ' transit one, and aspects 13, 15 and 7 are read from
                                        ' avrad in the same positions as from av above.
                                        If i3 <> i6 And i6 <> i9 And i3 <> i9 And i2 = i5 And i5 = i8 And i2 = i8 And avrad(i3, i9) = 13 And avrad(i6, i9) = 15 And avrad(i3, i6) = 7 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right$(Str$(i2), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i6), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i7
                                End If
                                ' i7 later than i4 and i10 later than i1 take a second, later
                                ' entry from each list, so each unordered pair in each list is
                                ' used once.
                                For i7 = (i4 + 1) To (Len(trasp(13)) / 4)
                                    i8 = CByte(Mid$(trasp(13), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(13), 4 * i7 - 1, 2))
                                    For i10 = (i1 + 1) To (Len(trasp(15)) / 4)
                                        i11 = CByte(Mid$(trasp(15), 4 * i10 - 3, 2))
                                        i12 = CByte(Mid$(trasp(15), 4 * i10 - 1, 2))
                                        ' T1 = i2, T2 = i5, R1 = i3 and R2 = i9. T1–R1 and T2–R2
                                        ' come from trasp(15); T2–R1 and T1–R2 come from
                                        ' trasp(13). The test needs av(T1, T2) = 7 and avrad(R1,
                                        ' R2) = 7.
                                        If i3 = i6 And i9 = i12 And i2 = i8 And i5 = i11 And i3 <> i9 And i2 <> i5 And av(i2, i5) = 7 And avrad(i3, i9) = 7 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i10
                                Next i7
                            Next i4
                        Next i1
                        'end of petli "Fajka" 26 (?)
                    End If

                    'petla "fajka" kategoria B: uwiazaliscie=petla "Fajka nowa"
                    If (trasp(15) <> "") And (trasp(7) <> "") Then
                        ' Two entries come from each of trasp(15) and trasp(7). The test links T1
                        ' = i2 to R1 = i3 and T2 = i11 to R2 = i12 through trasp(15), and T2 = i5
                        ' to R1 = i6 and T1 = i8 to R2 = i9 through trasp(7).
                        For i1 = 1 To Len(trasp(15)) / 4
                            i2 = CByte(Mid$(trasp(15), 4 * i1 - 3, 2))
                            i3 = CByte(Mid$(trasp(15), 4 * i1 - 1, 2))
                            For i4 = 1 To (Len(trasp(7)) / 4)
                                i5 = CByte(Mid$(trasp(7), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(7), 4 * i4 - 1, 2))
                                For i7 = (i4 + 1) To (Len(trasp(7)) / 4)
                                    i8 = CByte(Mid$(trasp(7), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(7), 4 * i7 - 1, 2))
                                    For i10 = (i1 + 1) To (Len(trasp(15)) / 4)
                                        i11 = CByte(Mid$(trasp(15), 4 * i10 - 3, 2))
                                        i12 = CByte(Mid$(trasp(15), 4 * i10 - 1, 2))
                                        ' Same rectangle built from trasp(15) and trasp(7), with
                                        ' aspect 13 inside both charts.
                                        If i2 = i8 And i5 = i11 And i2 <> i5 And i3 = i6 And i9 = i12 And av(i2, i5) = 13 And avrad(i3, i9) = 13 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i10
                                Next i7
                            Next i4
                        Next i1
                        'end of petli "fajka" kategoria B: uwiazaliscie=petla "Fajka nowa"
                    End If

                    'kategoria C: petla "U" i wszystko pozostale (lacznie z kategoria A fajki)
                    If (trasp(13) <> "") And (trasp(7) <> "") Then
                        ' The structure is identical to the trasp(15)/trasp(7) search, with
                        ' trasp(13) in place of trasp(15) and aspect 15 in place of 13.
                        For i1 = 1 To Len(trasp(13)) / 4
                            i2 = CByte(Mid$(trasp(13), 4 * i1 - 3, 2))
                            i3 = CByte(Mid$(trasp(13), 4 * i1 - 1, 2))
                            For i4 = 1 To (Len(trasp(7)) / 4)
                                i5 = CByte(Mid$(trasp(7), 4 * i4 - 3, 2))
                                i6 = CByte(Mid$(trasp(7), 4 * i4 - 1, 2))
                                For i7 = (i4 + 1) To (Len(trasp(7)) / 4)
                                    i8 = CByte(Mid$(trasp(7), 4 * i7 - 3, 2))
                                    i9 = CByte(Mid$(trasp(7), 4 * i7 - 1, 2))
                                    For i10 = (i1 + 1) To (Len(trasp(13)) / 4)
                                        i11 = CByte(Mid$(trasp(13), 4 * i10 - 3, 2))
                                        i12 = CByte(Mid$(trasp(13), 4 * i10 - 1, 2))
                                        ' Same rectangle built from trasp(13) and trasp(7), with
                                        ' aspect 15 inside both charts.
                                        If i2 = i8 And i5 = i11 And i2 <> i5 And i3 = i6 And i9 = i12 And av(i2, i5) = 15 And avrad(i3, i9) = 15 Then
                                            lp = lp + 1
                                            If lp > 1000 Then
                                                ReDim Preserve figpla(lp)
                                                ReDim Preserve figtra(lp)
                                                ReDim Preserve figrad(lp)
                                            End If
                                            figpla(lp) = "twardy prostokąt"
                                            figtra(lp) = Right$(Str$(i2), 2) & Right$(Str$(i5), 2)
                                            figrad(lp) = Right$(Str$(i3), 2) & Right$(Str$(i9), 2)
                                        End If
                                    Next i10
                                Next i7
                            Next i4
                        Next i1
                    End If
                End If
                'end petla "Fajka" 26
            End If

            ' Names must match the strings assigned in the searches character for character,
            ' Polish letters included. An entry whose name is not listed, such as one blanked to
            ' "", keeps whatever ltra value it already had.
            For j3 = 1 To lp
                ' Each name maps to a fixed code from 1 to 24. Several names, from "stella"
                ' through "trójkąt dynamiczny" and also "łódź", "pętla" and "zamek", are never
                ' assigned by the searches in this method, so those branches can only match
                ' entries present before the call.
                If figpla(j3) = "stella" Then
                    ltra(j3) = 1
                ElseIf figpla(j3) = "wachlarz" Then
                    ltra(j3) = 2
                ElseIf figpla(j3) = "wielki trygon" Then
                    ltra(j3) = 3
                ElseIf figpla(j3) = "wielki sekstyl" Then
                    ltra(j3) = 4
                ElseIf figpla(j3) = "trapez" Then
                    ltra(j3) = 5
                ElseIf figpla(j3) = "krzyż" Then
                    ltra(j3) = 6
                ElseIf figpla(j3) = "półkrzyż" Then
                    ltra(j3) = 7
                ElseIf figpla(j3) = "palec boży" Then
                    ltra(j3) = 8
                ElseIf figpla(j3) = "bumerang" Then
                    ltra(j3) = 9
                ElseIf figpla(j3) = "bisekstyl" Then
                    ltra(j3) = 10
                ElseIf figpla(j3) = "trójkąt syntetyczny" Then
                    ltra(j3) = 11
                ElseIf figpla(j3) = "latawiec" Then
                    ltra(j3) = 12
                ElseIf figpla(j3) = "mistyczny prostokąt" Then
                    ltra(j3) = 13
                ElseIf figpla(j3) = "trójkąt dynamiczny" Then
                    ltra(j3) = 14
                ElseIf figpla(j3) = "palec diabła" Then
                    ltra(j3) = 15
                ElseIf figpla(j3) = "trójkąt twórczy" Then
                    ltra(j3) = 16
                ElseIf figpla(j3) = "statek" Then
                    ltra(j3) = 17
                ElseIf figpla(j3) = "łódź" Then
                    ltra(j3) = 18
                ElseIf figpla(j3) = "pudło" Then
                    ltra(j3) = 19
                ElseIf figpla(j3) = "pętla" Then
                    ltra(j3) = 20
                ElseIf figpla(j3) = "wieniec" Then
                    ltra(j3) = 21
                ElseIf figpla(j3) = "zamek" Then
                    ltra(j3) = 22
                ElseIf figpla(j3) = "klatka" Then
                    ltra(j3) = 23
                ElseIf figpla(j3) = "twardy prostokąt" Then
                    ltra(j3) = 24
                End If
            Next j3

            '2 identyczne figury...
            For j1 = 1 To lp
                ' Every entry from 1 to lp, including entries present before the call, is checked:
                ' each two-character code is compared with every later code in the same string. A
                ' radix string " 3 7 3" fails because its first and third codes match, so every
                ' search must keep the planets it stores distinct.
                For j2 = 1 To Len(figrad(j1)) / 2
                    For j3 = j2 + 1 To Len(figrad(j1)) / 2
                        If Mid$(figrad(j1), 2 * j2 - 1, 2) = Mid$(figrad(j1), 2 * j3 - 1, 2) Then
                            ' The message is shown and koniec is called, then End stops the whole
                            ' program at once. No later statement of this method or of its caller
                            ' runs.
                            MsgBox("Błąd - podwójne figury radixowe" + vbCrLf + "Zgłoś błąd Autorom")
                            koniec()
                            End
                        End If
                    Next j3
                Next j2
                ' The same pairwise comparison is applied to the transit codes of the entry.
                For j2 = 1 To Len(figtra(j1)) / 2
                    For j3 = j2 + 1 To Len(figtra(j1)) / 2
                        If Mid$(figtra(j1), 2 * j2 - 1, 2) = Mid$(figtra(j1), 2 * j3 - 1, 2) Then
                            MsgBox("Błąd - podwójne figury tranzytowe" + vbCrLf + "Zgłoś błąd Autorom")
                            koniec()
                            End
                        End If
                    Next j3
                Next j2
            Next j1

            ' In "figuryTranzyt" mode the method returns here without setting lz, printing or
            ' drawing. The status line shows li, which this method does not change, and the date
            ' is set only when li is above 0.
            If horoskop = "figuryTranzyt" Then
                'czesc od F.Zamek do F.Klatka  jest przeniesiona
                If li > 0 Then
                    datybiez() 'data biezaca
                    frmAstrolog.mnuInfo.Text = databiez
                    frmAstrolog.mnuCzas.Text = "znalezione figury : " + Str$(li)
                    frmAstrolog.menuForm.Refresh()
                End If
                ' Leaving here also skips the drawing loop at the end, so in this mode nothing is
                ' drawn whatever gFlag holds.
                Exit Sub
            End If

            ' lz fixes the upper end of the drawing range at the count reached after this search,
            ' including entries lp held before the call.
            lz = lp

            ' If orient and drukuj are Boolean, True converts to -1 here, so on screen with orient
            ' set the position becomes 73 + 86 = 159; in every other case it stays 73. The same
            ' applies at 1244, where 77 becomes 163.
            hlocate(1, 73 - 86 * (orient And Not drukuj))
            ' The Polish plural is chosen by the last digit: 1 gives "figura", a last digit of 2,
            ' 3 or 4 gives "figury" unless the tens digit is 1, and anything else, including 0, gives "figur". For 23, 23 -
            ' 10 * Int(23 / 10) = 3, which prints " 23 figury"; 25 gives 5 and " 25 figur". Str$
            ' puts a space before the number.
            If lz = 1 Then
                hprint(Str$(lz) & " figura planetarna", graph)
            ElseIf (lz - 10 * Int(lz / 10) = 2 Or lz - 10 * Int(lz / 10) = 3 Or lz - 10 * Int(lz / 10) = 4) And Int(lz / 10) - 10 * Int(lz / 100) <> 1 Then
                ' Teen example: 13 has last digit 3, but its tens digit Int(13/10) - 10 *
                ' Int(13/100) is 1, so it falls to the Else and prints " 13 figur planetarnych".
                ' 113 gives 11 - 10 = 1 and is treated the same way, while 22 gives 2 and prints "
                ' 22 figury planetarne".
                hprint(Str$(lz) & " figury planetarne", graph)
            Else
                ' A count of 0 also reaches this branch and prints " 0 figur planetarnych".
                hprint(Str$(lz) & " figur planetarnych", graph)
            End If

            ' The "figury 1 - 12" line is printed only when more than 12 figures were found.
            If lz > 12 Then
                ' The same orient and drukuj term is applied as for the count line, so both lines
                ' shift together.
                hlocate(4, 77 - 86 * (orient And Not drukuj))
                hprint("figury 1 - 12", graph)
            End If
        End If

        ' Draws entries lu to lz. gFlag is read again after each figkoltra call, and with gFlag =
        ' 0 the loop stops after the first one.
        For j3 = lu To lz
            ' Each figure is drawn by its index j3 with the caller's Graphics object. When lu is
            ' greater than lz, for example lu = 13 and lz = 12, the loop body never runs and
            ' nothing is drawn.
            figkoltra(j3, graph)
            If gFlag = 0 Then
                Exit For
            End If
        Next j3
    End Sub
End Module
