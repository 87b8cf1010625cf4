Partial Public Class frmSymbolFigury

    ''' <summary>
    ''' Draws each figure as in frmSymbolAspekty: a white circle of radius 45 and the aspect lines
    ''' between its planet pictures, yellow for a conjunction, red for the hard angles (45, 90,
    ''' 135, 150, 180) and lime for the rest, then the figure's name below. The points come from
    ''' the design geometry saved in kartaL and kartaT. Under zoom the first 30 pictures, which
    ''' Resize leaves in place, are moved here.
    ''' </summary>
    Private Sub rysujOrbity(ByVal graph As Graphics)
        Dim pic() As Control = {picStella1, picStella2, picStella3, picWachlarz1, picWachlarz2, picWachlarz3, picWachlarz4,
            picTrojkatDynamiczny1, picTrojkatDynamiczny2, picTrojkatDynamiczny3, picTrapez1, picTrapez2, picTrapez3, picTrapez4,
            picPółkrzyż1, picPółkrzyż2, picPółkrzyż3, picKrzyż1, picKrzyż2, picKrzyż3, picKrzyż4,
            picWielkiTrygon1, picWielkiTrygon2, picWielkiTrygon3, picPalecBoży1, picPalecBoży2, picPalecBoży3,
            picBumerang1, picBumerang2, picBumerang3, picBumerang4, picLatawiec1, picLatawiec2, picLatawiec3, picLatawiec4,
            picWielkiSekstyl1, picWielkiSekstyl2, picWielkiSekstyl3, picWielkiSekstyl4, picWielkiSekstyl5, picWielkiSekstyl6,
            picMistycznyProstokat1, picMistycznyProstokat2, picMistycznyProstokat3, picMistycznyProstokat4,
            picTrojkatSyntetyczny1, picTrojkatSyntetyczny2, picTrojkatSyntetyczny3, picBisekstyl1, picBisekstyl2, picBisekstyl3,
            picPalecDiabla1, picPalecDiabla2, picPalecDiabla3, picTrojkatTworczy1, picTrojkatTworczy2, picTrojkatTworczy3,
            picStatek1, picStatek2, picStatek3, picLodz1, picLodz2, picLodz3, picPudlo1, picPudlo2, picPudlo3, picPudlo4,
            picPetla1, picPetla2, picPetla3, picZamek1, picZamek2, picZamek3,
            picWieniec1, picWieniec2, picWieniec3, picWieniec4, picWieniec5,
            picKlatka1, picKlatka2, picKlatka3, picKlatka4, picKlatka5, picKlatka6, picKlatka7, picKlatka8, picKlatka9,
            picTwardy1, picTwardy2, picTwardy3, picTwardy4}
        ' First picture of each of the 24 figures; the last entry closes the list.
        Dim pierwszy() As Short = {0, 3, 7, 10, 14, 17, 21, 24, 27, 31, 35, 41, 45, 48, 51, 54, 57, 60, 63, 67, 70, 73, 78, 87, 91}
        Dim nazwy() As String = {"stella", "wachlarz", "trójkąt dynamiczny", "trapez", "półkrzyż", "krzyż", "wielki trygon",
            "palec boży", "bumerang", "latawiec", "wielki sekstyl", "mistyczny prostokąt", "trójkąt syntetyczny", "bisekstyl",
            "palec diabła", "trójkąt twórczy", "statek", "łódź", "pudło", "pętla", "zamek", "wieniec", "klatka", "twardy prostokąt"}
        ' Circle centres: seven figures in each of the first two rows, five in the lower two.
        Dim wiersze() As Double = {80, 222, 400, 542}
        Dim fi, p, r, przebieg As Short
        Dim m, n, kat, kat2 As Double

        AktForm = 1
        For fi = 0 To 23
            If fi < 14 Then
                m = 82 + 135 * (fi Mod 7) : n = wiersze(fi \ 7)
            Else
                m = 217 + 135 * ((fi - 14) Mod 5) : n = wiersze(2 + (fi - 14) \ 5)
            End If
            Call Proced.okrag(m, n, 45, Color.White, graph)
            ' Conjunctions last, so a stellium stays visible over a longer line through it.
            For przebieg = 1 To 2
                For p = pierwszy(fi) To pierwszy(fi + 1) - 2
                    For r = p + 1 To pierwszy(fi + 1) - 1
                        kat = Math.Atan2(n - kartaT(p) + 4, kartaL(p) - m) / q
                        kat2 = Math.Atan2(n - kartaT(r) + 4, kartaL(r) - m) / q
                        kat = Math.Abs(kat - kat2)
                        If kat > 180 Then kat = 360 - kat
                        If kat < 15 Then
                            If przebieg = 1 Then Continue For
                            barwa = Color.Yellow
                        Else
                            If przebieg = 2 Then Continue For
                            If Math.Abs(kat - 45) < 4 Or Math.Abs(kat - 90) < 8 Or Math.Abs(kat - 135) < 4 Or kat > 146 Then
                                barwa = Color.Red
                            Else
                                barwa = Color.Lime
                            End If
                        End If
                        Call Proced.hline(kartaL(p), kartaT(p) - 4, kartaL(r), kartaT(r) - 4, graph)
                    Next r
                Next p
            Next przebieg
            For p = pierwszy(fi) To pierwszy(fi + 1) - 1
                If lupka And p < 30 Then
                    pic(p).Left = (kartaL(p) + 7) * skalaX - 7 * skalaY : pic(p).Top = (kartaT(p) + 7) * skalaY - 7 * skalaY
                End If
            Next p
            barwa = Color.White
            Call Proced.hName("Arial")
            Call Proced.hSize(9)
            Call Proced.hlocate((n + 56.5) / 5.5, (m + 7) / 7 - 0.38 * Len(nazwy(fi)))
            Call Proced.hprint(nazwy(fi), graph)
        Next fi
    End Sub

End Class
