' Draws a page of horizon coordinates for up to seventeen bodies. It computes each body's azimuth
' and altitude, prints them as two tables, then plots them on a round azimuth dial and on a
' rectangular azimuth-by-altitude grid. Results pass between steps through the local arrays zz
' (altitude) and zzs (azimuth), and through shared module state such as x1, mx, ny, wiersz,
' kolumna and barwa, which the drawing helpers read. The same skip condition is repeated in every
' loop, so a body left out of the calculation is also left out of all output. nutacja and epsylon
' run before any trigonometry that uses eps.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text

Partial Module Proced
    ''' <summary>
    ''' Angles are held in degrees, multiplied by q before each Math call and divided by q after
    ''' Atan, so q converts degrees to the radians that System.Math works in. In arithmetic a
    ''' Boolean counts as -1 when True and 0 when False, so "- k * (cond)" adds k when cond holds.
    ''' </summary>
    Public Sub przestrz(ByVal graph As Graphics)
        '---------------------------------------------------------------------------
        '--- wersja polska, pozycje obiektow w ukladzie azymutalnym
        Dim a As Short, c As Integer, d As Double, e As Double, g As Integer, h As Double, i As Double
        Dim x As Double, y1 As Double, t As Single, m As Single, wsp As Single, krok As Integer
        Dim f1u As Single, f2u As Single, f3u As Single, n As Single, f6 As Single

        ' Index j is the body number; zz keeps altitude and zzs azimuth, both in degrees.
        Dim zz(17) As Double, zzs(17) As Double

        trans = True : tabele = 1
        stopka(graph)

        hSize(9)
        hlocate(14, 1) : hprint("pozycje azymutalne", graph) : hprint("", graph)

        Call nutacja() : Call epsylon()
        ' When Ved is set every longitude is offset by aya and wrapped back into 0..360; Int
        ' floors, so -5 becomes 355.
        If Ved Then
            For j As Short = 1 To 17
                s(j) = s(j) + aya
                s(j) = s(j) - 360 * Int(s(j) / 360)
            Next j
        End If

        ' Only bodies 1 and 2 get a declination here, from longitude s, latitude va and obliquity
        ' eps; Atan(v/Sqrt(1-v²)) is an arcsine.
        For j As Short = 1 To 2
            ygrek(j) = Math.Sin(va(j) * q) * Math.Cos(eps) + Math.Sin(eps) * Math.Cos(va(j) * q) * Math.Sin(s(j) * q)
            ygrek(j) = Math.Atan(ygrek(j) / Math.Sqrt(1 - ygrek(j) * ygrek(j))) / q
        Next j
        ' Bodies 6, 12 and 17 take their equatorial place from dekpla/rekta only inside this y
        ' range and only when their flag is on.
        If y >= -1 And y < 2500 Then
            If wysCer Then ygrek(6) = dekpla(1) : rek(6) = rekta(1)
            If wysEri Then ygrek(12) = dekpla(6) : rek(12) = rekta(6)
            If wysChi Then ygrek(17) = dekpla(5) : rek(17) = rekta(5)
        End If

        For j As Short = 1 To 17
            ' A body is skipped when its flag is off (6, 12, 17), when it is 6, 11, 12 or 17 and y
            ' lies outside -1..2499, or when it is 13 to 16.
            If Not (Not wysCer And j = 6 Or Not wysEri And j = 12 Or Not wysChi And j = 17 Or (j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500) Or j > 12 And j < 17) Then
                If j < 3 Then
                    x1 = Math.Cos(eps) * Math.Cos(va(j) * q) * Math.Sin(s(j) * q) - Math.Sin(eps) * Math.Sin(va(j) * q)
                    x = Math.Cos(va(j) * q) * Math.Cos(s(j) * q)
                    ' Right ascension comes from Atan followed by quadrant repair: adding pi when
                    ' x is negative, and 2pi when x1 is negative with x positive, yields 0..2pi.
                    ' For example x1=-1, x=1 gives -45°, then 315°.
                    rek(j) = Math.Atan(x1 / x)
                    rek(j) = rek(j) - pi * (x < 0)
                    rek(j) = rek(j) - pi2 * (x1 < 0 And x > 0)
                    rek(j) = rek(j) / q
                Else : x1 = rek(j) : End If
                ' Hour angle, wrapped into 0..360: lc=10 and rek=350 give -340, and
                ' -340-360*(-1)=20.
                x = lc - rek(j) : x = x - 360 * Int(x / 360)
                ' Azimuth from hour angle x, declination and latitude bm, repaired by quadrant on
                ' the signs of the denominator and of Sin(x). A ratio of -1 with a negative
                ' denominator gives -45°+180°=135°.
                y1 = Math.Sin(x * q) / (Math.Cos(x * q) * Math.Sin(bm * q) - Math.Tan(ygrek(j) * q) * Math.Cos(bm * q))
                y1 = Math.Atan(y1)
                y1 = y1 - pi * (Math.Cos(x * q) * Math.Sin(bm * q) - Math.Tan(ygrek(j) * q) * Math.Cos(bm * q) < 0)
                y1 = y1 - pi2 * (Math.Cos(x * q) * Math.Sin(bm * q) - Math.Tan(ygrek(j) * q) * Math.Cos(bm * q) > 0 And Math.Sin(x * q) < 0)
                y1 = y1 / q
                ' The 180° shift, wrapped again, moves the zero of the angle to the opposite
                ' point, matching the dial where 0° is labelled N.
                zzs(j) = y1 + 180 : zzs(j) = zzs(j) - 360 * Int(zzs(j) / 360)
                ' Altitude is the arcsine of the horizon formula, so it lies within -90..+90.
                zz(j) = Math.Sin(bm * q) * Math.Sin(ygrek(j) * q) + Math.Cos(bm * q) * Math.Cos(ygrek(j) * q) * Math.Cos(x * q)
                zz(j) = Math.Atan(zz(j) / Math.Sqrt(1 - zz(j) * zz(j))) / q
            End If
        Next j
        For j As Short = 1 To 17
            If Not (Not wysCer And j = 6 Or Not wysEri And j = 12 Or Not wysChi And j = 17 Or (j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500) Or j > 12 And j < 17) Then
                ' drukujPozycje receives the azimuth through the shared x1 rather than an
                ' argument.
                x1 = zzs(j)
                drukujPozycje(j, 5, graph)
                hlocate(wiersz + 2.3636, 1)
            End If
        Next j

        hName("Arial")
        kredka(16)
        hlocate(wiersz + 1, 1) : hprint("wysokość nad horyzontem", graph) : hprint("", graph)
        For j As Byte = 1 To 17
            If Not (Not wysCer And j = 6 Or Not wysEri And j = 12 Or Not wysChi And j = 17 Or (j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500) Or j > 12 And j < 17) Then
                barwa2(j)
                x1 = Math.Abs(zz(j))
                ' Splits |altitude| into whole degrees, minutes and rounded seconds, stored in
                ' Deklar.a, b and c for acd and the printing below.
                x = 60 * (x1 - Int(x1)) : Deklar.c(j) = Int(60 * (x - Int(x)) + 0.5) : Deklar.a(j) = Int(x1) : Deklar.b(j) = Int(x)

                acd(j)
                hName("Astrolog1")
                hprint(Mid(pla, j, 1), graph) : kredka(16)
                hName("Arial")
                ' The sign column moves right by 0.2 for negative values and by 1 when under 10°,
                ' which keeps the digits aligned.
                hlocate(wiersz, kolumna - 0.2 * (zz(j) < 0) - (Math.Abs(zz(j)) < 10))
                If zz(j) > 0 Then hprint("+", graph) Else If zz(j) < 0 Then hprint("-", graph)
                hlocate(wiersz, kolumna - (0.5) - 0.3 * (zz(j) < 0) + 0.5 * (Math.Abs(zz(j)) < 10))
                hprint(Right(Str(Deklar.a(j)), 2), graph)
                hSize(10) : hlocate(wiersz, kolumna - 0.5) : hprint("°", graph) : hSize(9)
                hlocate(wiersz, kolumna)
                ' Minutes and seconds are drawn as the two-character slice of ng at offset
                ' 2*value+1.
                hprint(Mid(ng, 2 * Deklar.b(j) + 1, 2), graph)
                hlocate(wiersz, kolumna - 0.5) : hName("Astrolog1") : hprint("@", graph) : hName("Arial")
                hlocate(wiersz, kolumna - 0.5)
                hprint(Mid(ng, 2 * Deklar.c(j) + 1, 2), graph)
                hlocate(wiersz, kolumna - 0.5) : hName("Astrolog1") : hprint("V", graph)
                hlocate(wiersz + 2.3636, 1)
            End If
        Next j
        hName("Arial")
        wsp = 0.7869416

        ' When orient is set and drukuj is not, the dial centre moves from (409,230) to (361,248),
        ' and the text offsets below shift to match.
        c = 409 + 48 * (orient And Not drukuj)
        g = 230 - 18 * (orient And Not drukuj)
        hDraw(2)
        barwa = Color.Gray : hline(c + 50, g, c - 50, g, graph)
        hline(c, g + 50, c, g - 50, graph)
        hDraw(1)
        kredka(16)
        hlocate(30.8 - 3.3 * (orient And Not drukuj), 58.6 + 6.9 * (orient And Not drukuj))
        hprint("N", graph)
        hlocate(41.6 - 3.3 * (orient And Not drukuj), 66.8 + 6.9 * (orient And Not drukuj))
        hprint("E", graph)
        hlocate(52.5 - 3.3 * (orient And Not drukuj), 58.6 + 6.9 * (orient And Not drukuj))
        hprint("S", graph)
        hlocate(41.6 - 3.3 * (orient And Not drukuj), 50 + 6.9 * (orient And Not drukuj))
        hprint("W", graph)

        f1u = 250 * wsp
        f2u = 241 * wsp
        f3u = 232 * wsp
        ' Tick marks every 10° between radii 241 and 232 times wsp.
        For kat As Integer = 10 To 360 Step 10
            d = c - fnx(f2u, kat) : h = g + fny(f2u, kat) : e = c - fnx(f3u, kat) : i = g + fny(f3u, kat)
            hline(d, h, e, i, graph)
        Next kat

        hlocate(5 - 3.27 * (orient And Not drukuj), 58.7 + 6.86 * (orient And Not drukuj))
        hprint("0", graph)
        hSize(10) : hlocate(wiersz, kolumna - 0.5) : hprint("°", graph) : hSize(9)
        hlocate(41.6 - 3.27 * (orient And Not drukuj), 87 + 6.86 * (orient And Not drukuj))
        hprint("90", graph)
        hSize(10) : hlocate(wiersz, kolumna - 0.5) : hprint("°", graph) : hSize(9)
        hName("Arial")
        hlocate(78.1 - 3.27 * (orient And Not drukuj), 57.7 + 6.86 * (orient And Not drukuj))
        hprint("180", graph)
        hSize(10) : hlocate(wiersz, kolumna - 0.5) : hprint("°", graph) : hSize(9)
        hlocate(41.6 - 3.27 * (orient And Not drukuj), 27.8 + 6.86 * (orient And Not drukuj))
        hprint("270", graph)
        hSize(10) : hlocate(wiersz, kolumna - 0.5) : hprint("°", graph) : hSize(9)

        krok = 28
        For j As Short = 1 To 17
            If Not (Not wysCer And j = 6 Or Not wysEri And j = 12 Or Not wysChi And j = 17 Or (j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500) Or j > 12 And j < 17) Then
                ' Each body gets a dot at radius 236*wsp along its azimuth; its glyph is then
                ' placed on a ring chosen to avoid overlap.
                mx = c + fnx(236 * wsp, zzs(j)) : ny = g + fny(236 * wsp, zzs(j))
                barwa2(j)
                okrag(mx, ny, 1, barwa, graph)

                f6 = 213 * wsp
                t = 216 * wsp
                ' Deklar.a(j) is reused from here on as the glyph's ring level, starting at 0.
                mx = c + fnx(f6, zzs(j)) : ny = t + fny(t, zzs(j)) : Deklar.a(j) = 0
1:              For k As Short = 1 To j - 1
                    If Not (Not wysCer And k = 6 Or Not wysEri And k = 12 Or Not wysChi And k = 17 Or (k = 6 Or k = 11 Or k = 12 Or k = 17) And (y < -1 Or y >= 2500) Or k > 12 And k < 17) Then
                        n = 8 + Deklar.a(j) + 0.5 * (j > 14)
                        m = 360 - n
                        If Math.Abs(zzs(j) - zzs(k)) < n And Deklar.a(j) = Deklar.a(k) Or Math.Abs(zzs(j) - zzs(k)) > m And Deklar.a(j) = Deklar.a(k) Then
                            Deklar.a(j) = Deklar.a(j) + 1 : GoTo 1
                        End If
                    End If
                Next k
                ' Each level pulls the glyph 28 units inward from radius 213*wsp.
                mx = c + fnx(f6 - krok * Deklar.a(j), zzs(j)) : ny = g + fny(t - krok * Deklar.a(j), zzs(j))
                rysujPlanety(j, graph)
            End If
        Next j
        hName("Times New Roman") : hSize(7.5) : hBold(False)
        hgruba(1) : barwa = atrament
        okrag(c, g, f2u, atrament, graph)
        okrag(c, g, f3u, atrament, graph)
        ' In this layout the grid page is drawn shifted by (600,-450) scaled units; bmtx and bmty
        ' record that offset for the helpers, and it is undone at the end.
        If (orient And Not drukuj) Then
            graph.TranslateTransform(600 * skalaX, -450 * skalaY)
            bmtx = 600
            bmty = -450
            trans = True
        End If

        hlocate(82.5, 1) : hprint("N", graph)
        hlocate(82.5, 1 + 22) : hprint("E", graph)
        hlocate(82.5, 44.8) : hprint("S", graph)
        hlocate(82.5, 66.4) : hprint("W", graph)
        hlocate(82.5, 88.3) : hprint("N", graph)
        AktForm = 2
        barwa = Color.Gray
        ' The grid spans 612 units for 360° of azimuth (1.7 per degree) and 432 units for 180° of
        ' altitude (2.4 per degree), with the horizon at 216. For example, the line at 158 is
        ' azimuth 90°.
        hline(5, 0, 617, 0, graph) : hline(5, 216, 617, 216, graph) : hline(5, 432, 617, 432, graph)
        hline(5, 0, 5, 432, graph) : hline(158, 0, 158, 432, graph) : hline(311, 0, 311, 432, graph)
        hline(464, 0, 464, 432, graph) : hline(617, 0, 617, 432, graph)

        ' Dotted rows every 24 units mark 10° steps of altitude.
        For d = 0 To 432 Step 24
            hlindot(5, d, 617, d, graph)
        Next d

        For a = 0 To 36
            barwa = Color.Gray
            hlindot(5 + 17 * a, 0, 5 + 17 * a, 432, graph)
            ' Azimuth labels are printed on every third column, that is every 30°.
            If a - 3 * Int(a / 3) = 0 Then
                hName("Times New Roman") : barwa = atrament : hSize(7.5)
                hlocate(80.1, 0.5 + 2.42 * a - 0.5 * (a = 0))
                hprint(Trim((10 * a).ToString), graph) : hSize(10) : hName("Arial")
                hlocate(wiersz, kolumna - 0.5) : hprint("°", graph)
            End If
        Next a

        For a = -9 To 9
            hName("Times New Roman") : hSize(7.5)
            hlocate(39.1 - 4.35 * a, 89.5 - 0.3 * (a < 0) - 1.1 * (a = 0))
            If a < 0 Then hprint("-", graph) Else If a > 0 Then hprint("+", graph) Else hprint(" ", graph)
            hlocate(wiersz, kolumna - 0.2)
            hprint(Right(Str(Math.Abs(10 * a)), 2), graph)
            hSize(10) : hName("Arial")
            hlocate(wiersz, kolumna - 0.5) : hprint("°", graph)
        Next a

        hSize(16)
        ' Bodies are drawn from 17 down to 1, so lower numbers end up on top. Each gets a dot on
        ' the bottom edge at its azimuth, one on the right edge at its altitude, and its glyph
        ' inside the grid.
        For j As Short = 17 To 1 Step -1
            If Not (Not wysCer And j = 6 Or Not wysEri And j = 12 Or Not wysChi And j = 17 Or (j = 6 Or j = 11 Or j = 12 Or j = 17) And (y < -1 Or y >= 2500) Or j > 12 And j < 17) Then
                barwa2(j)
                okrag(5 + 1.7 * zzs(j), 432, 1, barwa, graph)
                okrag(617, 216 - 2.4 * (zz(j)), 1, barwa, graph)
                hlocate(38.4 - 0.436 * zz(j), 0.2426 * zzs(j) - 0.2) : hSize(16)
                hName("Astrolog1")
                hprint(Mid(pla, j, 1), graph)
            End If
        Next j

        kredka(16)
        hSize(6.5)
        hName("Arial")
        hlocate(83, 1) : hprint(copy, graph)

        ' Restores the untransformed state so later drawing is not offset.
        If (orient And Not drukuj) Then
            graph.ResetTransform()
            bmtx = 0
            bmty = 0
            trans = False
        End If

        przyciski()
    End Sub

End Module
