' Draws the header block and chart for the current horoscope mode onto a Graphics surface, along
' with a few small helpers for circle coordinates, menu visibility and time conversion. glowka
' first picks scale factors and an origin from the print and layout flags, then branches on
' odkryj, lw and horoskop. The figure, dispatcher, sabian, transit-graph and clock modes draw
' their output and return early. The other modes print a titled header and then fall through to
' the common wheel, planet and aspect drawing. All state is module or form level: skalaX and
' skalaY set here feed fny, and the branches rewrite osoba1–3, lw, bw, typ and gFlag, which later
' code and later calls read.
Imports System.Math

Partial Module Proced

    ''' <summary>
    ''' Gives the horizontal part of a point at radius o and angle w*q, with angle zero at the top.
    ''' For example, when w*q is a right angle the result is o, a point on the right of the centre.
    ''' </summary>
    Public Function fnx(ByVal o As Double, ByVal w As Double) As Double

        Dim tt As Double

        'zwroc x dla funkcji okregu
        tt = o * Sin(w * q)
        fnx = tt

    End Function

    ''' <summary>
    ''' Gives the matching vertical part, negated because screen y grows downward, so angle zero
    ''' lands above the centre. It is multiplied by skalaX/skalaY, which means glowka must set both
    ''' scales before use; skalaY must not be zero.
    ''' </summary>
    Public Function fny(ByVal o As Double, ByVal w As Double) As Double

        Dim tt As Double

        'zwroc y dla funkcji okregu
        tt = -o * skalaX / skalaY * Cos(w * q)
        fny = tt

    End Function
    ''' <summary>
    ''' frmMenuShow undoes this only partly: menuForm stays hidden and Timer2 stays stopped.
    ''' </summary>
    Public Sub frmMenuHide()
        frmAstrolog.menuAstrolog1.Visible = False
        frmAstrolog.menuAstrolog2.Visible = False
        frmAstrolog.menuForm.Visible = False
        frmAstrolog.Panel1.Visible = False
        frmAstrolog.Timer2.Stop()
    End Sub
    Public Sub frmMenuShow()
        frmAstrolog.menuAstrolog1.Visible = True
        frmAstrolog.menuAstrolog2.Visible = True
        frmAstrolog.Panel1.Visible = True
    End Sub
    ''' <summary>
    ''' jd must already hold the date's day value, because the day fraction is added to it; calling
    ''' this twice adds the offset twice.
    ''' </summary>
    Sub gdwa() 'ustawianie czasu uniwersalnego* GREENWICH
        ' With "m", the zone offset in hours comes from lm at 15 degrees per hour. Otherwise it is
        ' the numeric value of sc.
        If sc = "m" Then lh = lm / 15 Else lh = Val(sc)
        If liczSekundy Then
            ' Worked case: g=14, f=30, lh=2 gives 12.5 hours, so g0 = 0.5208333 days and g2 = 12.5
            ' × 1.00273790935 ≈ 12.534224, the sidereal equivalent of the solar interval.
            g0 = (g - lh + f / 60 + skd / 3600) / 24 'czas uniwersalny w dniach
            g2 = (g - lh + f / 60 + skd / 3600) * 1.00273790935 'gwiazdowy
        Else
            g0 = (g - lh + f / 60) / 24 'czas uniwersalny w dniach
            g2 = (g - lh + f / 60) * 1.00273790935 'gwiazdowy
        End If

        jd += g0

        ' This runs after jd already includes the time of day, and before v and tn are derived
        ' from it.
        If sc = "m" And cmp = True Then rownanieCzasu(2)

        ' v counts days from JD 2451545 (J2000.0), and tn converts that count to Julian centuries
        ' of 36525 days.
        v = jd - 2451545
        tn = v / 36525

    End Sub

    Public Sub glowka(ByVal graph As Graphics)

        'procedura poprowadzaca tokeny na ekran tekstowy

        If drukujPoziom <> 0 Then
            ' On screen, skalaY is 756/540 = 1.4 when grafik is 0. Otherwise the True (-1)
            ' comparison makes it 756/720 = 1.05.
            If pdf = False Then
                skalaX = 0.844691
                skalaY = 756 / (540 - 180 * (grafik <> 0))
            Else
                skalaX = 0.9247227
                skalaY = skalaX
                pisak = New System.Drawing.Pen(System.Drawing.Color.Gray, 1)
                pisak.DashStyle = Drawing2D.DashStyle.Dash
                graph.DrawRectangle(pisak, 1, 145, 1166, 540)
            End If


        End If

        If drukuj Then
            skalaX = 1
            skalaY = 1
            ' The comparison is -1 when true, so the x origin becomes 74 − 56 = 18 for lw "v" with
            ' orient set, and 74 otherwise.
            graph.TranslateTransform(74 + 56 * (lw = "v" And orient <> 0), 96)

        ElseIf drukujPoziom <> 0 Then

            graph.TranslateTransform(5, 175)

        ElseIf lupka Then

            graph.TranslateTransform(5, 0)

        ElseIf orient <> 0 And drukuj = 0 And Not (lw = "@" Or okresowe = "t" Or horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or (lw = "m" And sortuj) Or odkryj = "ciagly" Or lw = "v") Then
            graph.TranslateTransform(5, 0)
        ElseIf lw <> "v" And grafik = 0 Then
            graph.TranslateTransform(68, 0)
        End If

        'drukowanie bmp

        bmtx = 0
        bmty = 0

        AktForm = 1
        hSize(10)
        hName("Arial")
        kredka(16)
        hlocate(1, 1 - 6 * (orient And drukuj = 0))
        hBold(False)
        hItalic(False)


        ' Each of the next four modes draws its own output and exits, so none of them reach
        ' zapTyp, kolko or the planet and aspect drawing below.
        If odkryj = "figury" Then

            If horoskop = "tranzyty" Then

                FiguryTranzytoweDuze(graph)
                FiguryTranzytoweMale(graph)

            Else

                FiguryPlanetarne(graph)

            End If

            Exit Sub

        ElseIf odkryj = "figtra" Then

            FiguryTranzytoweMale(graph)
            Exit Sub

        ElseIf odkryj = "dyspozytorzy" Then

            dyspozytorzy(graph)
            Exit Sub

        ElseIf odkryj = "sabiany" Then

            sabians(graph)
            Exit Sub

        ElseIf lw = "r" Then

            ' A True comparison is -1, so the logo level is -0.5 when kome3 has text, and 0
            ' otherwise.
            poziomLogo = 0.5 * (kome3 <> "")
            wstawLogo(graph)
            hSize(10)
            hprint("H O R O S K O P   R A D I X", graph)

            If aw = "f" Then
                hlocate(9, 1)
            Else
                kome123(graph)
            End If

            hSize(9)

            If osoba1 <> "" Then hprint(osoba1, graph)

            hprint("", graph)


            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                ' dzienTyg is read as fixed 12-character slots indexed by dt. For example, dt=2
                ' takes characters 25–36. This is done only for positive years.
                hprint(osoba2 + "  " + Mid(dzienTyg, 12 * dt + 1, 12), graph)
            Else
                hprint(osoba2, graph)
            End If


            hprint("", graph)
            hprint(osoba3, graph)
            hlocate(wiersz + 4, 1)

            strefka(20, graph)
            dlugszer(graph)
            hlocate(wiersz + 3, 1)
            czasgw()
            domy("")
            drukujDomy(1, graph)
            pozycje("")

        ElseIf horoskop = "solaiusz" Or lw = "s" Then

            wstawLogo(graph)
            hSize(10)
            hprint("S O L A R I U S Z  " & Str(y), graph)
            hSize(9)
            hlocate(5, 1)

            ' ysol must be set before profekcja(). The printed age is ysol − yyA, and Str adds a
            ' leading space to it.
            ysol = y
            profekcja()

            hprint("Profekcyjny Władca Roku" & Str(ysol - yyA) & " – " & planetaProf, graph)


            ' osoba1–3 are overwritten with the solar chart's text, so any later code reading them
            ' gets the solar data rather than the original person's.
            osoba1 = nieradix & "  " & Str(y)

            hSize(9)

            hlocate(9, 1)
            datybiez()

            osoba2 = databiez
            osoba3 = mt

            If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)

            hprint(databiez, graph)

            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                hprint("  " + Mid(dzienTyg, 12 * dt + 1, 12), graph)
            End If

            hprint("", graph)

            strefka(24, graph)
            hprint(mt, graph)
            If Trim(ptw) <> "Polska" Then hprint(" " & Trim(ptw), graph)
            hlocate(wiersz + 4, 1)
            osobaA(graph)
            hlocate(wiersz + 1, 1)
            czasgw()
            domy("")
            drukujDomy(1, graph)
            pozycje("")

        ElseIf horoskop = "partner" Then

            typ = typ

            ' Setting lw to "p" changes the global mode for every later check in this call and for
            ' later calls.
            lw = "p"
            wstawLogo(graph)
            hSize(10)
            hprint("H O R O S K O P   P O R Ó W N A W C Z Y", graph)
            hSize(9)
            hlocate(6, 1)
            osobaA(graph)


        ElseIf horoskop = "tranzyty" Then

            wstawLogo(graph)
            hSize(10)
            hprint("T R A N Z Y T Y", graph)
            hSize(9)
            hlocate(5, 1)
            hprint(osoba2, graph)
            hlocate(wiersz, kolumna)
            strefka(3, graph)
            hprint("", graph)
            hprint(osoba3, graph)
            hlocate(12, 1)
            osobaA(graph)
            czasgw()
            domy("")
            ' Transit charts print the house list only when wkd is set.
            If wkd = True Then drukujDomy(1, graph)
            pozycje("")

        ElseIf horoskop = "tranzGraf" Then

            tabele = 1
            graf(partra, graph)
            Exit Sub

        ElseIf horoskop = "zacma" Then

            ' When odkryj already equals "zacma", the header is skipped, but the chart below is
            ' still drawn because this branch does not exit.
            If odkryj <> horoskop Then

                hlocate(1, 1 - 5.5 * (orient And drukuj = 0))
                wstawLogo(graph)
                hSize(10)
                hprint("ZAĆMIENIE SŁOŃCA", graph)

                hlocate(wiersz, kolumna - 1)
                ' Eclipse type codes 0, 1 and 2 select partial, annular or total; any other value
                ' prints no type.
                If CInt(zac(4, lfazy)) = 0 Then
                    hprint("CZĘŚCIOWE", graph)
                ElseIf CInt(zac(4, lfazy)) = 1 Then
                    hprint("OBRĄCZKOWE", graph)
                ElseIf CInt(zac(4, lfazy)) = 2 Then
                    hprint("CAŁKOWITE", graph)
                End If
                hlocate(8, 1)
                hprint("czas dla linii centralnej :", graph)
                hSize(9)
                hlocate(11, 1)
                datybiez()

                osoba2 = databiez
                hprint(databiez, graph)

                If y > 0 Then
                    SprawdzDzienTygodnia(d, m, y)
                    hprint("  " + Mid(dzienTyg, 12 * dt + 1, 12), graph)
                End If

                hprint("", graph)
                strefka(24, graph)
                hprint("", graph)

                osoba3 = mt
                If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)

                hprint(osoba3, graph)
                hprint("", graph)

                dlugszer(graph)
                hlocate(wiersz + 3, 1)
                czasgw()
                domy("")
                drukujDomy(1, graph)
                pozycje("")

            End If

        ElseIf lw = "k" Then 'kontakty

            ' The logo test uses bw from before the variant below resets it to 1, 2 or 3.
            If Val(bw) < 4 Then

                wstawLogo(graph)
                hSize(10)
                hprint("HOROSKOP KONTAKTOWY ", graph)

            End If

            hlocate(wiersz - 0.2, 28 - 5.8 * (orient And drukuj = 0))

            If horoskop = "kontaktKrot" Then

                bw = "1"
                hprint("po krótszym łuku", graph)

            ElseIf horoskop = "kontaktStar" Then

                bw = "2"
                hprint("od osoby starszej", graph)
                hlocate(3.85, 28)
                hprint("do młodszej", graph)

            ElseIf horoskop = "kontaktMlod" Then

                bw = "3"
                hprint("od osoby młodszej", graph)
                hlocate(3.85, 28)
                hprint("do starszej", graph)

            End If

            hSize(9)
            hlocate(5, 1)
            If ptw <> "Polska" Then
                hprint(mt & " " & ptw, graph)
            Else
                hprint(mt, graph)
            End If
            hprint("", graph)

            hprint("szerokość geogr. " & ae, graph)

            hSize(10)
            hlocate(wiersz, kolumna - 1)
            hprint("°", graph)
            hSize(9)
            hlocate(wiersz, kolumna - 0.2)
            hprint(be, graph)
            ' The location line is built from separate pieces: the degree sign at a larger size,
            ' then be, a glyph from the Astrolog1 font, and sg. Each piece steps back with kolumna
            ' so that the pieces join up.
            hName("Astrolog1")
            hlocate(wiersz, kolumna - 0.5)
            hprint("@", graph)
            hName("Arial")
            hlocate(wiersz, kolumna - 0.2)
            hprint(sg, graph)

            hlocate(11.5, 1)
            osobaA(graph)
            kontakt(graph)


        ElseIf lw = "z" Or horoskop = "tranzegar" Then

            wstawLogo(graph)
            hSize(10)
            If horoskop = "tranzegar" Then
                hprint("Z E G A R   T R A N Z Y T O W Y", graph)
            Else
                hprint("Z E G A R   A S T R O L O G I C Z N Y", graph)
            End If
            hSize(9)
            hlocate(5, 1)

            ' zegczas runs only while gFlag is below 2. If tetka is zero, gFlag becomes 2, which
            ' stops it from running on the next call.
            If gFlag < 2 Then zegczas()

            If Val(tetka) = 0 Then gFlag = 2

            zeg = sc
            unic = uniw
            sd = sysd


            ' The True comparison is -1, so typ becomes 2 for the transit clock and 1 for the
            ' plain clock.
            typ = 1 - (horoskop = "tranzegar")
            aw = ""  'calego podwojenia
            dyn = 0
            ' Degrees and minutes are merged into decimal degrees; for example, l1m=21 and l2m=30
            ' give lm = 21.5.
            bm = b1m + b2m / 60
            lm = l1m + l2m / 60
            sek = CDate(Now).Second

            ' ng is read in 2-character slots, so day, month, hour and minute each print as two
            ' characters.
            hprint(Mid(ng, 2 * d + 1, 2) + ":" + Mid(ng, 2 * m + 1, 2) + "." + (Trim(y.ToString)), graph)
            hprint("  " + Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2), graph)

            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                hprint("  " + Mid(dzienTyg, 12 * dt + 1, 12), graph)
            End If

            ' Timer1 is started with a one-second interval and keeps running after this Sub
            ' returns.
            frm1.Timer1.Interval = 1000
            frm1.Timer1.Start()

            zmiana = "z"
            zeg = sc
            TabeleStref()
            ' zeg holds the zone as it was before TabeleStref(). If that call changes sc, zegzap()
            ' runs.
            If Val(zeg) <> Val(sc) Then zegzap()
            hprint("", graph)
            strefka(24, graph)
            hprint(mt, graph)
            If ptw <> "Polska" Then hprint(" " & ptw, graph)
            ' For the transit clock this moves the line down by four instead of three, leaving
            ' room for osobaA.
            hlocate(wiersz + 3 - (horoskop = "tranzegar"), 1)
            If horoskop = "tranzegar" Then
                osobaA(graph)
                hlocate(wiersz - 1, 1)
            End If
            zegar("", graph)
            ' The clock branch returns before gFlag = 1 below, so the gFlag value set above is
            ' kept.
            Exit Sub

        End If

        zapTyp()
        kolko(graph)


        If lw = "k" Then
            If orient And drukuj = 0 Then
                ' The offset is scaled for drawing, but bmtx and bmty store the unscaled 600 and
                ' −450.
                graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                bmtx = 600
                bmty = -450
                trans = True
            End If
            planetyKontakt(graph)


        ElseIf typ = 2 Then

            drukujPlanety(1, graph)
            aspklik(graph)

            If orient And drukuj = 0 Then
                graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                bmtx = 600
                ' With lw "h", the comparison is −1, which gives bmty = −440.
                bmty = -450 - 10 * (lw = "h")
                trans = True
            End If

            aspclick(graph)

        ElseIf horoskop = "partner" Then

            'poprzedni/skladany horoskop
            drukujPlanety(2, graph)

            If orient And drukuj = 0 Then
                graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                bmtx = 600
                bmty = -450 - 10 * (lw = "h")
                trans = True
            End If

            aspclick(graph)

        Else
            aspklik(graph)

            If orient And drukuj = 0 Then
                graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                bmtx = 600
                bmty = -450
                trans = True
            End If

            Planet(graph)
            aspclick(graph)

        End If

        If blokspis = 0 And dyn = 0 Then spisbiezacy()
        ' gFlag is set to 1 only on this full-chart path.
        gFlag = 1

        If orient And drukuj = 0 Then
            ' ResetTransform also removes the starting origin set at the top, but it runs only
            ' when orient And drukuj = 0 holds.
            graph.ResetTransform()
            bmtx = 0
            bmty = 0
            trans = 0
        End If

        ' The magnifier image is shown only for a type-1 chart with no figure mode, no tables and
        ' okresowe equal to "n".
        frmAstrolog.imgLupa.Visible = typ = 1 And odkryj = "" And tabele = 0 And okresowe = "n"
    End Sub

End Module
