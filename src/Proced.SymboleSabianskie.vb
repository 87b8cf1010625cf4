' Draws one chart glyph at a position computed from module-level cursor and screen state, prints
' the Sabian texts for six chart points, and saves or restores a snapshot of chart data. Every
' routine works through shared module variables (wiersz, kolumna, sk, horoskop, sab, wyraz and the
' *pam copies) rather than parameters. Drawing always follows the same order: position the cursor
' with hlocate, set the font and color, then call hprint. The snapshot routine switches on elekt,
' so a save with elekt = 0 must run before any restore.
Imports System.Drawing.Imaging

Partial Module Proced

    ''' <summary>
    ''' Draws the glyph for body index i. When the erase flags are set, it first clears the old
    ''' glyph area, then repositions and prints. Font, bold, color and size are changed here and
    ''' partly reset at the end with hBold(False) and kredka(16).
    ''' </summary>
    Public Sub rysujPlanety(ByVal i As Int16, ByVal graph As Graphics)
        ' Erasing is skipped for a harmonic horoscope while razy = "t", and happens only when both
        ' wytnij and gumuj are True.
        If Not (Left(horoskop, 6) = "harmon" And razy = "t") And wytnij And gumuj Then
            ' VB turns True into -1, so each "- k * (condition)" adds k when the condition holds.
            ' For example, i = 7 gives row ny/5.5 - 0.5 and column mx/7 - 0.8. For i = 2 the
            ' column shift depends on sk: +0.5 when sk >= 180, +0.2 otherwise.
            hlocate(ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18), mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * (i = 2 And sk >= 180 Or i = 14) - 0.2 * (i = 2 And sk < 180 Or i = 7 Or i = 8 Or i = 13) - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18))
            ' The erase box is built from kolumna and wiersz right after the hlocate call, using
            ' the same -1 trick. For i = 5 both y values grow by 5 and the fifth argument drops
            ' from 16 to 12. For i = 1 the right edge becomes 7*(kolumna+2)+6.
            hgumka(CSng(7 * kolumna - 6) - 6 * (i = 2 And sk < 180), 5.5 * wiersz + 3 - 5 * (i = 5), CSng(7 * (kolumna + 2)) - 6 * (i = 1) - 1 * (i = 7 Or i = 8) + 6 * (i = 2 And sk >= 180 Or i = 16) + 4 * (i = 17), 5.5 * wiersz + 3 - 5 * (i = 5), 16 + 4 * (i = 5), graph)
        End If

        ' This must match the hlocate expression above exactly, or the glyph will not land on the
        ' area that was just erased.
        hlocate(ny / 5.5 - 0.7 - 0.2 * (i = 7) - 0.1 * (i = 9 Or i = 18), mx / 7 - 1 - 0.7 * (i = 16) - 0.6 * (i = 17) - 0.5 * (i = 2 And sk >= 180 Or i = 14) - 0.2 * (i = 2 And sk < 180 Or i = 7 Or i = 8 Or i = 13) - 0.35 * (i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18))
        hName("Astrolog2")
        hBold(True)
        barwa2(i)
        ' Adding a True condition lowers the size by 1, so i = 6, 12 or any i above 14 is drawn at
        ' 12.5 and every other index at 13.5.
        hSize(13.5 + (i = 6 Or i = 12 Or i > 14))

        If i = 0 Then
            hprint("Z", graph)
        ElseIf i = 2 Then
            ' Index 2 uses a different character, and a different column offset, depending on
            ' whether sk is below 180.
            If sk < 180 Then
                hprint("""", graph)
            Else : hprint("2", graph)
            End If
        ElseIf i < 18 Then
            ' This covers every index from 1 to 17 except 2, which is handled above, by character
            ' code 32 + i; for example, i = 5 prints Chr(37).
            hprint(Chr(32 + i), graph)
        ElseIf i = 18 Then
            hprint("3", graph)
        ElseIf i = 19 Then
            ' Indices 19 and 20 switch to the Astrolog5 font and the atrament color instead of the
            ' color set by barwa2. The font is not reset afterwards.
            barwa = atrament : hName("Astrolog5") : hprint("$", graph)
        ElseIf i = 20 Then
            barwa = atrament : hName("Astrolog5") : hprint("P", graph)
        End If

        hBold(False)
        ' Only bold and color are reset. Font name and size remain as set above.
        kredka(16)
    End Sub

    'Wyzacza i rysuje symbole sabianskie 
    Public Sub sabians(ByVal graph As Graphics)
        Dim p1 As Int16, p2 As Int16, p3 As Int16, p4 As Int16, p5 As Int16, p As Int16

        ' Int drops the fraction and +1 gives a whole-degree phase from 1 to 360 for inputs from 0
        ' up to 360; for example, 15.3 becomes 16.
        sab(1) = Int(Deklar.s(1)) + 1
        sab(2) = Int(Deklar.s(2)) + 1
        sab(3) = Int(xx1(1)) + 1
        sab(4) = Int(xx1(10)) + 1
        ' The opposite point is the value plus 180, wrapped by 360. For example, sab(3) = 200
        ' gives 380 - 360 = 20.
        sab(5) = sab(3) + 180 - 360 * (Int((sab(3) + 180) / 360))
        ' A wrap result of 0 is turned into 360, keeping the range 1 to 360. For example, sab(3) =
        ' 180 gives 360 - 360 = 0, which becomes 360.
        sab(5) = sab(5) - 360 * (sab(5) = 0)
        sab(6) = sab(4) + 180 - 360 * (Int((sab(4) + 180) / 360))
        sab(6) = sab(6) - 360 * (sab(6) = 0)
        AktForm = 1

        hSize(9.75)
        hName("Arial")

        ' With orient True and drukuj False, the title column becomes 34 + 40 = 74; otherwise it
        ' stays at 34.
        hlocate(1, 34 - 40 * (orient And drukuj = False))
        hprint("S Y M B O L E    S A B I A Ń S K I E", graph)
        hlocate(4, 40 - 40 * (orient And drukuj = False))
        ' The person line is printed for every horoscope type except "radix".
        If horoskop <> "radix" Then
            hprint(osobaA1, graph)
        End If

        hlocate(1, 1)
        hSize(9)
        podglowka(graph)
        hprint("", graph)
        hprint("", graph)

        hprint("SŁOŃCE: faza " & sab(1), graph)
        ' Moves one column right on the current row, so the text printed next is indented from the
        ' heading.
        hlocate(wiersz, kolumna + 1)

        ' On screen in orient mode, each CR becomes a space and each LF is dropped, so a CRLF pair
        ' turns into one space and the text prints as a single line. The same flattening is
        ' repeated for both texts of all six points below.
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(1), 1)
            ' Appending to Nothing with & behaves like appending to an empty string, so the first
            ' character starts the line.
            wyraz = Nothing
            For p1 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p1, 1) <> vbCr) And (Mid(wyraz0, p1, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p1, 1)
                ElseIf Mid(wyraz0, p1, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            ' When printing, or when orient is off, the text keeps its original line breaks.
            hprint(sabian(sab(1), 1), graph)
        End If

        hprint("", graph)
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(1), 2)
            wyraz = Nothing
            For p2 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p2, 1) <> vbCr) And (Mid(wyraz0, p2, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p2, 1)
                ElseIf Mid(wyraz0, p2, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(1), 2), graph)
        End If

        hprint("", graph)
        hprint("", graph)

        hprint("KSIĘŻYC: faza " & sab(2), graph)
        hlocate(wiersz, kolumna + 1)

        If orient And drukuj = False Then
            wyraz0 = sabian(sab(2), 1)
            wyraz = Nothing
            For p3 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p3, 1) <> vbCr) And (Mid(wyraz0, p3, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p3, 1)
                ElseIf Mid(wyraz0, p3, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(2), 1), graph)
        End If

        hprint("", graph)
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(2), 2)
            wyraz = Nothing
            For p4 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p4, 1) <> vbCr) And (Mid(wyraz0, p4, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p4, 1)
                ElseIf Mid(wyraz0, p4, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(2), 2), graph)
        End If

        hprint("", graph)
        hprint("", graph)

        hprint("ASCENDENT: faza " & sab(3), graph)
        hlocate(wiersz, kolumna + 1)

        If orient And drukuj = False Then
            wyraz0 = sabian(sab(3), 1)
            wyraz = Nothing
            For p5 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p5, 1) <> vbCr) And (Mid(wyraz0, p5, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p5, 1)
                ElseIf Mid(wyraz0, p5, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(3), 1), graph)
        End If

        hprint("", graph)
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(3), 2)
            wyraz = Nothing
            For p = 1 To Len(wyraz0)
                If (Mid(wyraz0, p, 1) <> vbCr) And (Mid(wyraz0, p, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p, 1)
                ElseIf Mid(wyraz0, p, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(3), 2), graph)
        End If

        hprint("", graph)
        hprint("", graph)

        hprint("MEDIUM COELI: faza " & sab(4), graph)
        hlocate(wiersz, kolumna + 1)

        If orient And drukuj = False Then
            wyraz0 = sabian(sab(4), 1)
            wyraz = Nothing
            For p1 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p1, 1) <> vbCr) And (Mid(wyraz0, p1, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p1, 1)
                ElseIf Mid(wyraz0, p1, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(4), 1), graph)
        End If

        hprint("", graph)
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(4), 2)
            wyraz = Nothing
            For p2 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p2, 1) <> vbCr) And (Mid(wyraz0, p2, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p2, 1)
                ElseIf Mid(wyraz0, p2, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(4), 2), graph)
        End If

        hprint("", graph)
        hprint("", graph)

        ' Descendent and Immum Coeli use sab(5) and sab(6), which are derived at the top from the
        ' ascendant and midheaven phases, not read from chart data.
        hprint("DESCENDENT: faza " & sab(5), graph)
        hlocate(wiersz, kolumna + 1)

        If orient And drukuj = False Then
            wyraz0 = sabian(sab(5), 1)
            wyraz = Nothing
            For p3 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p3, 1) <> vbCr) And (Mid(wyraz0, p3, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p3, 1)
                ElseIf Mid(wyraz0, p3, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(5), 1), graph)
        End If

        hprint("", graph)
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(5), 2)
            wyraz = Nothing
            For p4 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p4, 1) <> vbCr) And (Mid(wyraz0, p4, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p4, 1)
                ElseIf Mid(wyraz0, p4, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(5), 2), graph)
        End If

        hprint("", graph)
        hprint("", graph)

        hprint("IMMUM COELI: faza " & sab(6), graph)
        hlocate(wiersz, kolumna + 1)

        If orient And drukuj = False Then
            wyraz0 = sabian(sab(6), 1)
            wyraz = Nothing
            For p5 = 1 To Len(wyraz0)
                If (Mid(wyraz0, p5, 1) <> vbCr) And (Mid(wyraz0, p5, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p5, 1)
                ElseIf Mid(wyraz0, p5, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(6), 1), graph)
        End If

        hprint("", graph)
        If orient And drukuj = False Then
            wyraz0 = sabian(sab(6), 2)
            wyraz = Nothing
            For p = 1 To Len(wyraz0)
                If (Mid(wyraz0, p, 1) <> vbCr) And (Mid(wyraz0, p, 1) <> vbLf) Then
                    wyraz = wyraz & Mid(wyraz0, p, 1)
                ElseIf Mid(wyraz0, p, 1) = vbCr Then
                    wyraz = wyraz & " "
                End If
            Next
            hprint(wyraz, graph)
        Else
            hprint(sabian(sab(6), 2), graph)
        End If
    End Sub

    ''' <summary>
    ''' Copies the working chart arrays and scalars into the *pam copies, or copies them back,
    ''' depending on elekt.
    ''' </summary>
    Public Sub schowek()
        Dim a, b As Integer

        ' elekt = 0 means save; any other value restores. A restore before any save copies back
        ' whatever the *pam arrays already hold.
        If (elekt = 0) Then
            a = 1
            Do
                b = 1
                Do
                    ' The grids are walked with indices 1 to 17 in both dimensions, so av, gr,
                    ' avpam and grpam need bounds of at least 17.
                    avpam(a, b) = av(a, b)
                    grpam(a, b) = gr(a, b)
                    b = b + 1
                Loop Until b > 17
                a = a + 1
            Loop Until a > 17

            a = 1
            Do
                ' These arrays are walked from 1 to 18. Deklar.s is the same array that sabians
                ' reads for the first two phases.
                spam(a) = Deklar.s(a)
                wpam(a) = w(a)
                kapam(a) = ka(a)
                a = a + 1
            Loop Until a > 18

            ypam = y
            mpam = m
            dpam = d
            gpam = g
            fpam = f
            ' The seconds value is kept only when liczSekundy is True; otherwise 0 is stored.
            skdpam = If(liczSekundy, skd, 0)
            scpam = sc
            jdpam = jd
            vpam = v
            epam = ekl
        Else
            a = 1
            Do
                b = 1
                Do
                    av(a, b) = avpam(a, b)
                    gr(a, b) = grpam(a, b)
                    b = b + 1
                Loop Until b > 17
                a = a + 1
            Loop Until a > 17

            a = 1
            Do
                Deklar.s(a) = spam(a)
                w(a) = wpam(a)
                ka(a) = kapam(a)
                a = a + 1
            Loop Until a > 18

            y = ypam
            m = mpam
            d = dpam
            g = gpam
            f = fpam
            ' The liczSekundy check is applied again here, so skd becomes 0 if the flag is False
            ' at the time of the restore, even if seconds were saved.
            skd = If(liczSekundy, skdpam, 0)
            sc = scpam
            jd = jdpam
            v = vpam
            ekl = epam
        End If
    End Sub


End Module
