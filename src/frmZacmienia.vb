''' <summary>
''' Computes and lists lunar or solar eclipses for the twenty years from yp to yp + 19. Each eclipse
''' found becomes one dgvTabela row, and its longitude, day number, time and type go into the shared
''' zac array for later chart drawing. obliczZacmienia steps a lunation index dl through that span
''' and rejects candidates with cheap latitude and gamma tests; oblczas turns minutes of the day
''' into formatted times and rok appends years to the heading. The global aw picks lunar ("6") or
''' solar ("7"). The table is filled only when lw = "f" and zw is not "4", "5" or "12"; in every
''' other case the same loop tests candidates against jdd, sets lzac and exits. The remaining
''' handlers capture each control's designed geometry once in the karta arrays and rescale controls,
''' fonts and grid rows by skalaX and skalaY when the scaling switch lupka changes.
''' </summary>
Public Class frmZacmienia
    ''' <summary>
    ''' Holds the time string that oblczas produces; in obliczZacmienia it also carries the ayanamsa
    ''' name that is appended to formDruk.
    ''' </summary>
    Dim wyraz As String
    ''' <summary>
    ''' Stays True until wczytajZacmieniaLocal has captured the designed geometry; while it is True,
    ''' frmZacmienia_Resize does not rescale controls from the karta arrays.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Set False when obliczZacmienia starts and True only at its normal end, so it stays False
    ''' after the search-mode Exit Sub paths; dgvTabela_Resize rescales existing rows only while it
    ''' is True.
    ''' </summary>
    Dim wypełnij As Boolean 'od tego módz zalezy czy wypełniac tabele danymi zdarzeń
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' Becomes True when the form is hidden with its background removed and False when the form is
    ''' shown again; frmZacmienia_Resize restores the background only while it is False.
    ''' </summary>
    Dim wejscie As Boolean = False 'flaga blokująca jednokrotnie wejście do proc. Activate

    'Kartotry kontrolek lokalne
    Dim kartaL(5) As Integer
    ''' <summary>
    ''' These arrays and kartaL each have indexes 0 to 5, one per control in the Kontrolki arrays of
    ''' wczytajZacmieniaLocal and frmZacmienia_Resize. Both Kontrolki arrays must list the controls
    ''' in the same order, and a seventh control would need larger bounds here.
    ''' </summary>
    Dim kartaW(5) As Integer
    Dim kartaT(5) As Integer
    Dim kartaH(5) As Integer
    Dim kartaF(5) As Single

    ''' <summary>
    ''' Sets the headings and the time-scale label, then loops over lunation indexes until the
    ''' derived year passes yk, filling one row per eclipse. If the lunation index is ever changed,
    ''' the formulas inside the loop must still receive integer values for a solar pass and values
    ''' ending in .5 for a lunar pass.
    ''' </summary>
    Public Sub obliczZacmienia()
        Dim xp, xc, xt As Double
        Dim dl, ds As Single
        Dim t, dd, l, k, om, e, am, ek, p, pk, qk, gm, u, w, z, ul As Double
        Dim stopnie, sekundy As Integer
        Dim minuty As Double

        Proced.menuHide()
        Proced.przyciski()
        frmAstrolog.mnuHoroskop.Visible = True
        Me.Cursor = Cursors.WaitCursor

        frmAstrolog.menuForm.Enabled = False

        ' When konty = 1 the table is rebuilt from empty; otherwise y is reset here. Either way y
        ' is set to yp again before the loop starts.
        If konty = 1 Then
            'nowy rysunek, usunięcie zaznaczeń w tabeli
            dgvTabela.Rows.Clear()
            konty = 0
        Else
            y = yp
        End If
        wypełnij = False

        ' The headers of columns 2 to 5 and the print title formDruk follow aw, and the title
        ' spans yp to yp + 19, for example 2020 - 2039.
        If aw = "6" Then
            wyraz1 = "ZAĆMIENIA KSIĘŻYCA W LATACH "

            dgvTabela.Columns(2).HeaderText = "maximum"
            dgvTabela.Columns(3).HeaderText = "półcieniowe"
            dgvTabela.Columns(4).HeaderText = "częściowe"
            dgvTabela.Columns(5).HeaderText = "całkowite"

            formDruk = "Zaćmienia Księżyca " & CStr(yp) & " - " & (CStr(yp + 19))
        Else
            wyraz1 = "ZAĆMIENIA SŁOŃCA W LATACH "

            dgvTabela.Columns(2).HeaderText = Space(3) & "czas"
            dgvTabela.Columns(3).HeaderText = "częściowe"
            dgvTabela.Columns(4).HeaderText = "obrączkowe"
            dgvTabela.Columns(5).HeaderText = "całkowite"

            formDruk = "Zaćmienia Słońca " & CStr(yp) & " - " & (CStr(yp + 19))
        End If
        'Initialize global variables that
        '  must be defined to call chart.
        If sc <> "m" Then sc = "0"
        unic = uniw
        ezac = 2
        lp = 1
        lfazy = 1
        yk = yp + 19
        m = 1
        ' rok appends Str(y), which carries a leading space, so yp = 2020 yields "ZAĆMIENIA
        ' KSIĘŻYCA W LATACH  2020 - 2039".
        rok()
        wyraz1 = wyraz1 + " -"
        y = yk
        rok()
        lblFazy1.Text = wyraz1
        y = yp
        If aw = "6" Then
            strefka24()
            wyraz0 = "  " & wyraz0
        ElseIf sc = "m" Then
            If cmp = False Then
                wyraz0 = "czas miejscowy średni dla linii centralnej"
            Else
                wyraz0 = "czas miejscowy prawdziwy dla linii centralnej"
            End If
        Else
            If ved Then
                wyraz0 = "czas uniwersalny dla linii centralnej"
            Else
                wyraz0 = "czas uniwersalny dla linii centralnej"
            End If
        End If

        ' CInt(True) is -1, so with ved set the label moves 20 units left: 532 * skalaX instead of
        ' 552 * skalaX.
        lblFazy2.Left = (552 + 20 * CInt(ved)) * skalaX
        lblFazy2.Text = wyraz0

        If ved = True Then
            datajul()

            ' Splits aya into degrees, minutes and rounded seconds with carries. For example,
            ' 23.99999 gives 23, 59 and 60 seconds; the seconds carry to 0 and the minutes to 60,
            ' which in turn carry to 24° 0' 0".
            stopnie = Int(System.Math.Abs(aya))
            minuty = 60 * (System.Math.Abs(aya) - stopnie)
            sekundy = Int(60 * (minuty - Int(minuty)) + 0.5)
            minuty = Int(minuty)
            If sekundy = 60 Then
                sekundy = 0
                minuty = minuty + 1
            End If
            If minuty = 60 Then
                minuty = 0
                stopnie = stopnie + 1
            End If
            If aya < 0 Then
                wyraz0 = "- "
            Else
                wyraz0 = "  "
            End If
            ' nd and ng hold two-character entries indexed by number. Right(..., 1 - CInt(stopnie
            ' > 9)) keeps both characters for values of 10 and above, and only the last character
            ' below 10.
            wyraz0 = wyraz0 & Strings.Right(Mid(nd, 2 * stopnie + 1, 2), 1 - CInt(stopnie > 9)) & "° " & Mid(ng, CByte(2 * minuty + 1), 2) & "' " _
            & Mid(ng, 2 * sekundy + 1, 2) & """"
            If ayan = "L" Then
                wyraz = "Lahiri"
            ElseIf ayan = "K" Then
                wyraz = "Krishnamurti"
            ElseIf ayan = "R" Then
                wyraz = "B.V.Raman"
            ElseIf ayan = "F" Then
                wyraz = "Fagan-Bradley"
            ElseIf ayan = "G" Then
                wyraz = "Galactic Eq. 5°Sag"
            End If
            lblAyanamsa.Text = "Ayanamsa " & wyraz0
            ' Right-aligns the ayanamsa label 10 units inside the grid's right edge; in the else
            ' branch, width 0 hides it.
            lblAyanamsa.Left = dgvTabela.Left + dgvTabela.Width - lblAyanamsa.Width - 10
            formDruk = formDruk & " Ayanamsa " & wyraz
        Else
            lblAyanamsa.Width = 0
        End If

        lblCopy.Text = copy
        Dim wyrazniecentr As String = ""
        Dim wyrazcentr As String = ""
        'Initialize global variables that
        '  must be defined to call chart.
        sc = "0"
        unic = uniw
        ezac = 2
        lp = 1
        m = 1
        ' Starts from the middle of month m of year y. For y = 2020 and m = 1, (20 + 0.5/12) *
        ' 12.3685 ≈ 247.885. The lunar pass turns that into 246.5 (minus 1, floor, plus 0.5); the
        ' solar pass turns it into 247.
        dl = (y - 2000 + (m - 0.5) / 12) * 12.3685
        If aw = "6" Then
            ' CInt(condition) adds -1 for each year threshold passed, so later years start one or
            ' two lunations earlier. The lw = "f" window test near the end of the loop allows one
            ' extra step for each threshold.
            dl = dl - 1 + CInt(y > 5503)
            dl = Int(dl) + 0.5
        Else
            dl = dl + CInt(y > 3145) + CInt(y > 7734)
            dl = Int(dl)
        End If
        ' ds keeps the starting index, so the window test after koniec can count how many
        ' lunations have been tried.
        ds = dl
        Do
            If aw = "6" Then
                ' The index is normalized again on every pass because dl advances by 1 and may
                ' have been recomputed for the other eclipse kind.
                dl = Int(dl) + 0.5
            Else
                dl = Int(dl)
            End If
            '2 Obliczam JD dla wybranego nowiu lub pełni
            t = dl / 1236.85
            ' t scales dl to 1236.85-lunation units, and jde is the Julian Ephemeris Day of that
            ' lunation before the periodic correction p is added below.
            jde = 2451550.09765 + dl * 29.530588853 + 0.0001337 * t ^ 2 - 0.00000015 * t ^ 3 + 0.00000000073 * t ^ 4
            '3 Obliczam argumenty Księżyca
            dd = 160.7108 + 390.67050274 * dl - 0.0016341 * t ^ 2 - 0.00000227 * t ^ 3 + 0.000000011 * t ^ 4
            ' Int rounds down, so negative angles also land in 0 to 360: for example, -30 - 360 *
            ' Int(-30 / 360) = -30 + 360 = 330.
            dd = dd - 360 * Int(dd / 360)
            'zmiana 29.03.2007
            If System.Math.Sin(dd * q) > 0.36 Then GoTo koniec
            l = 2.5534 + 29.10535669 * dl - 0.0000218 * t ^ 2 - 0.00000011 * t ^ 3
            l = l - 360 * Int(l / 360)
            k = 201.5643 + 385.81693528 * dl + 0.0107438 * t ^ 2 + 0.00001239 * t ^ 3 - 0.000000058 * t ^ 4
            k = k - 360 * Int(k / 360)
            om = 124.7746 - 1.5637558 * dl + 0.0020691 * t ^ 2 + 0.00000215 * t ^ 3
            om = om - 360 * Int(om / 360)
            e = dd - 0.02665 * System.Math.Sin(om * q)
            e = e - 360 * Int(e / 360)
            'Argument średniej anomalii Słońca
            am = 299.77 + 0.107408 * dl - 0.009173 * t ^ 2
            am = am - 360 * Int(am / 360)
            ' ek is a factor used in the p, pk, qk and u series; later in the pass it is
            ' overwritten with other quantities, so any code added after those points cannot use
            ' it as this factor.
            ek = 1 - 0.002516 * t - 0.0000074 * t ^ 2
            'zmiana 28.03.2007
            If aw = "7" Then
                ' The solar and lunar passes use different leading coefficients. p becomes a time
                ' correction in days, and after jde is corrected it is reused for minutes of the
                ' day.
                p = -0.4075 * System.Math.Sin(q * (k)) + 0.1721 * ek * System.Math.Sin(q * (l))
            ElseIf aw = "6" Then
                p = -0.4065 * System.Math.Sin(q * (k)) + 0.1727 * ek * System.Math.Sin(q * (l))
                p = -0.4065 * System.Math.Sin(q * (k)) + 0.1727 * ek * System.Math.Sin(q * (l))
            End If

            '8 Obliczam korektę dla obliczenia zaćmień
            p = p + 0.0161 * System.Math.Sin(2 * q * (k)) _
            - 0.0097 * System.Math.Sin(2 * q * (e)) _
            + 0.0073 * ek * System.Math.Sin(q * (k - l)) _
            - 0.005 * ek * System.Math.Sin(q * (k + l)) _
            - 0.0023 * System.Math.Sin(q * (k - 2 * e)) _
            + 0.0021 * ek * System.Math.Sin(2 * q * (l)) _
            + 0.0012 * System.Math.Sin(q * (k + 2 * e)) _
            + 0.0006 * ek * System.Math.Sin(q * (2 * k + l)) _
            - 0.0004 * System.Math.Sin(3 * q * (k)) _
            - 0.0003 * ek * System.Math.Sin(q * (l + 2 * e)) _
            + 0.0003 * System.Math.Sin(q * (am)) _
            - 0.0002 * ek * System.Math.Sin(q * (l - 2 * e)) _
            - 0.0002 * ek * System.Math.Sin(q * (2 * k - l)) _
            - 0.0002 * System.Math.Sin(q * (om))
            'Wprowadzam poprawkę do czasu nowiu lub pełni
            jde = jde + p
            'Obliczam dwie wielkości dla warunków zaćmienia Słońca.
            pk = 0.207 * ek * System.Math.Sin(q * (l)) _
            + 0.0024 * ek * System.Math.Sin(2 * q * (l)) _
            - 0.0392 * System.Math.Sin(q * (k)) _
            + 0.0116 * System.Math.Sin(2 * q * (k)) _
            - 0.0073 * ek * System.Math.Sin(q * (k + l)) _
            + 0.0067 * ek * System.Math.Sin(q * (k - l)) _
            + 0.0118 * System.Math.Sin(2 * q * (e))
            qk = 5.2207 - 0.0048 * ek * System.Math.Cos(q * (l)) _
            + 0.002 * ek * System.Math.Cos(2 * q * (l)) _
            - 0.3299 * System.Math.Cos(q * (k)) _
            - 0.006 * ek * System.Math.Cos(q * (k + l)) _
            + 0.0041 * ek * System.Math.Cos(q * (k - l))
            ' gm combines pk and qk with the angle e, and u is a second term that widens or
            ' narrows the thresholds; all the eclipse tests below compare abs(gm) against limits
            ' shifted by u.
            z = System.Math.Abs(System.Math.Cos(q * (e)))
            gm = (pk * System.Math.Cos(q * (e)) + qk * System.Math.Sin(q * (e))) * (1 - 0.0048 * z)
            u = 0.0059 + 0.0046 * ek * System.Math.Cos(q * (l)) _
            - 0.0182 * System.Math.Cos(q * (k)) _
            + 0.0004 * System.Math.Cos(2 * q * (k)) _
            - 0.0005 * System.Math.Cos(q * (l + k))
            If aw = "7" Then
                'Pomiary w gradach
                lk = 0 : ls = 0
                ' A solar candidate is rejected when abs(gm) reaches 1.5433 + u. Below 0.9972 it
                ' is central (ls = 1, lk = 1); up to 0.9972 + abs(u) it keeps lk = 1 but ls = 0;
                ' otherwise lk stays 0.
                If System.Math.Abs(gm) >= 1.5433 + u Then GoTo koniec
                If System.Math.Abs(gm) < 0.9972 Then
                    ls = 1 : lk = 1
                ElseIf System.Math.Abs(gm) >= 0.9972 And System.Math.Abs(gm) < 0.9972 + System.Math.Abs(u) Then
                    ls = 0 : lk = 1
                ElseIf System.Math.Abs(gm) >= 0.9972 + System.Math.Abs(u) And System.Math.Abs(gm) < 1.5433 + u Then
                    'można uwzględnić ewentualność "obrączkowego" zaćmienia Słońca
                End If
                ' wyrazcentr is the text later placed in the column chosen by lk, and
                ' wyrazniecentr fills the other two columns.
                If ls = 1 Then wyrazcentr = "   centralne   " Else wyrazcentr = "niecentralne  "
                wyrazniecentr = "- - - - - - - - - -"
                ' ek is reused here as a scaled margin below the 1.5433 + u limit, and a negative
                ' margin rejects the candidate.
                ek = (1.5433 + u - System.Math.Abs(gm)) / (0.5461 + 2 * u)
                If ek < 0 Then GoTo koniec

                ' When lk = 1, the sign and size of u pick 3 or 2. If abs(gm) >= 1 with u between
                ' 0 and 0.0047, lk stays 1. For abs(gm) < 1 the limit is 0.00464 * sqrt(1 - gm²);
                ' for example, gm = 0.6 gives 0.003712.
                If lk = 1 Then
                    If u < 0 Then
                        lk = 3
                    ElseIf u > 0.0047 Then
                        lk = 2
                    ElseIf System.Math.Abs(gm) < 1 Then
                        z = 0.00464 * System.Math.Sqrt(1 - gm * gm)
                        If u < z Then
                            lk = 3
                        Else
                            lk = 2
                        End If
                    End If
                End If
                ' This maps 3→2 and 2→1 and leaves 1 unchanged, so a solar lk ends as 0, 1 or 2:
                ' the index of the header column, among the last three, that receives wyrazcentr.
                If lk > 1 Then lk = lk - 1
            Else
                'Pomiary w minutach łuku
                am = (1.5573 + u - System.Math.Abs(gm)) / 0.545
                ek = (1.0128 - u - System.Math.Abs(gm)) / 0.545
                If am < 0 Then GoTo koniec
                'Tylko wówczas gdy wyświetlane są fazy Księżyca.
                '13/12/2008
                '09/01/2009
                If lw = "f" And Not aw = "4" And Not aw = "5" _
                    And Not horoskop = "aspekty" And Not horoskop = "ingresy" Then
                    ' w, e and am become three shrinking limits. Each one that exceeds abs(gm)
                    ' gives a half-duration and raises lk, so lk = 3 means all three phases exist.
                    ' If this block is skipped, lk, xp, xc and xt keep their earlier values.
                    w = 1.0128 - u
                    e = 0.4678 - u
                    ek = 0.5458 + 0.04 * System.Math.Cos(q * (k))

                    am = 1.5573 + u
                    lk = 0
                    If System.Math.Abs(am) > System.Math.Abs(gm) Then
                        ' The half-durations are rounded to whole units; they are later added to
                        ' and subtracted from p, which is in minutes.
                        xp = 60 * System.Math.Sqrt(am * am - gm * gm) / ek
                        xp = Int(xp + 0.5)
                        lk = 1
                    End If
                    If System.Math.Abs(w) > System.Math.Abs(gm) Then
                        xc = 60 * System.Math.Sqrt(w * w - gm * gm) / ek
                        xc = Int(xc + 0.5)
                        lk = 2
                    End If

                    If System.Math.Abs(e) > System.Math.Abs(gm) Then
                        xt = 60 * System.Math.Sqrt(e * e - gm * gm) / ek
                        xt = Int(xt + 0.5)
                        lk = 3
                    End If

                End If
            End If
            If lw = "f" And Not zw = "4" And Not zw = "5" Then
                ' In the table mode, lunations whose year y is before yp are skipped. y is updated
                ' at the bottom of each pass.
                If y < yp Then GoTo koniec
            End If

            ' With unic = 1, dete supplies dte, which is subtracted from jde before the calendar
            ' date is taken.
            If unic = 1 Then
                jd = jde
                dete()
                jde = jd - dte
            End If
            ' After datakal(0), the code reads y, m and d as the date of this lunation.
            datakal(0)
            jp = jde
            ' A Julian Day begins at noon, so adding 0.5 and keeping the fraction gives the part
            ' of the civil day. For example, jde = 2459000.25 gives 0.75, so p = 1080 minutes,
            ' that is 18:00.
            ul = jp + 0.5
            ul = ul - Int(ul)
            p = 1440 * ul
            z1 = p
            ls = 1
            ' This is the search mode, taken when lw is not "f" or when zw is "4", "5" or "12".
            ' Each eclipse kind is tested once against jdd, and no row is added.
            If Not lw = "f" Or (lw = "f" And (zw = "4" Or _
                zw = "5" Or zw = "12")) Then
                z1 = z1 - 1440 * Int(z1 / 1440)
                g = Int(z1 / 60)
                If liczSekundy = True Then
                    f = Int(z1 - (60 * g))
                    skd = 60 * (z1 - f - (60 * g))
                Else
                    f = z1 - (60 * g)
                End If
                badf()

                gp = g
                fp = f
                If liczSekundy = True Then
                    skdp = skd
                Else
                    skd = 0
                End If
                If aw = "6" Then
                    ' lzac becomes 1 for a lunar match within a day and 3 within half a day; the
                    ' solar branch below sets 2 or 4 and overwrites any lunar value.
                    If System.Math.Abs(jdd - jde) < 1 Then
                        yk = y
                        mk = m
                        dk = d
                        gk = g
                        fk = f
                        If liczSekundy = True Then
                            skdk = skd
                        Else
                            skdk = 0
                        End If
                        lzac = 1
                        If System.Math.Abs(jdd - jde) <= 1 / 2 Then lzac = lzac + 2
                    End If
                    'zaćmienie Słońca
                    aw = "7"
                    'Initialize global variables that
                    '  must be defined to call chart.
                    y = yp
                    ' The search restarts from yp and mp with the solar index, built as in the
                    ' table mode, and Continue Do skips the rest of the pass.
                    m = mp
                    dl = (y - 2000 + (m - 0.5) / 12) * 12.3685
                    dl = dl + CInt(y > 3145) + CInt(y > 7734)
                    dl = Int(dl)
                    ds = dl
                    Continue Do
                ElseIf aw = "7" Then
                    If System.Math.Abs(jdd - jde) < 1 Then
                        yk = y
                        mk = m
                        dk = d
                        gk = g
                        fk = f
                        If liczSekundy = True Then
                            skdk = skd
                        Else
                            skdk = 0
                        End If
                        lzac = 2
                        If System.Math.Abs(jdd - jde) <= 1 / 2 Then lzac = lzac + 2
                    End If
                    ' Restores aw from zw before leaving, so the caller sees the mode it started
                    ' with.
                    aw = zw
                    ' Exit Sub returns before wypełnij is set at the end of the procedure, so the
                    ' menu and the cursor are restored here.
                    frmAstrolog.menuForm.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If
            wyraz0 = CStr(lp)
            ' miesiac holds month names in 11-character slots; m = 3, for example, reads
            ' characters 23 to 33. The day comes from the nd table.
            wyraz1 = Space(5) & Mid(nd, 2 * d + 1, 2) & "  " & Trim(Mid(miesiac, 11 * m - 10, 11)) & "  "
            rok()
            ' z1 still holds p, so wyraz2 is the time of maximum; gp and fp keep the hour and
            ' minute for zac.
            oblczas()
            wyraz2 = wyraz
            gp = g
            fp = f
            If liczSekundy = True Then
                skdp = skd
            Else
                skd = 0
            End If
            If aw = "6" Then
                If lk > 0 Then
                    ' Each phase is shown as p ± half-duration. With p = 1080 and xp = 150 the
                    ' times are 930 and 1230 minutes; with p = 30 and xp = 90, z1 = -60 wraps in
                    ' oblczas to 1380, that is 23:00. ls is set to 0 before the earlier time and
                    ' to 2 before the later one.
                    z1 = p - xp
                    ls = 0
                    oblczas()
                    wyraz3 = wyraz
                    z1 = p + xp
                    ls = 2
                    wyraz3 = wyraz3 & " - "
                    oblczas()
                    wyraz3 = wyraz3 & wyraz
                Else
                    wyraz3 = "             "
                    wyraz4 = "             "
                    wyraz5 = "             "
                End If

                If lk > 1 Then
                    z1 = p - xc
                    ls = 0
                    oblczas()
                    wyraz4 = wyraz
                    z1 = p + xc
                    ls = 2
                    wyraz4 = wyraz4 & " - "
                    oblczas()
                    wyraz4 = wyraz4 & wyraz
                Else
                    wyraz4 = "             "
                    wyraz5 = "             "
                End If

                If lk > 2 Then
                    z1 = p - xt
                    ls = 0
                    oblczas()
                    wyraz5 = wyraz
                    z1 = p + xt
                    ls = 2
                    wyraz5 = wyraz5 & " - "
                    oblczas()
                    wyraz5 = wyraz5 & wyraz
                Else
                    wyraz5 = "             "
                End If
            Else
                ' The solar type selects the column: lk = 0 puts wyrazcentr in the third cell, 1
                ' in the fourth and 2 in the fifth, with dashes elsewhere.
                If lk = 0 Then
                    wyraz3 = wyrazcentr
                    wyraz4 = wyrazniecentr
                    wyraz5 = wyrazniecentr
                ElseIf lk = 1 Then
                    wyraz3 = wyrazniecentr
                    wyraz4 = wyrazcentr
                    wyraz5 = wyrazniecentr
                ElseIf lk = 2 Then
                    wyraz3 = wyrazniecentr
                    wyraz4 = wyrazniecentr
                    wyraz5 = wyrazcentr
                End If
            End If
            ' v is jde offset by 2451545.0 and is set before ksiezyc or slonce is called.
            v = jde - 2451545.0#
            If aw = "6" Then
                'Obsluga księżyca
                ksiezyc()
                If ved = True Then
                    s(2) = s(2) - aya
                    s(2) = s(2) - 360 * Int(s(2) / 360)
                End If
                'Initialize global variable that
                '  must be defined to call positions.
                zac(0, lp) = s(2)
                x1 = zac(0, lp)
                ' Splits the longitude into a 30-degree sign index (1 to 12) and degrees, minutes
                ' and rounded seconds within the sign. For example, 95.5 gives da = 4, a = 5, b =
                ' 30, c = 0.
                da(2) = Int(x1 / 30) + 1
                x1 = x1 - 30 * (da(2) - 1)
                a(2) = Int(x1)
                y1 = (x1 - Int(x1)) * 60
                b(2) = Int(y1)
                c(2) = Int(60 * (y1 - Int(y1)) + 0.5)
                acd30(2)
            ElseIf aw = "7" Then
                'Obsluga Słońca
                slonce()
                If ved = True Then
                    s(1) = s(1) - aya
                    s(1) = s(1) - 360 * Int(s(1) / 360)
                End If
                'Initialize global variable that
                '  must be defined to call positions.
                zac(0, lp) = s(1)
                x1 = zac(0, lp)
                da(1) = Int(x1 / 30) + 1
                x1 = x1 - 30 * (da(1) - 1)
                a(1) = Int(x1)
                y1 = (x1 - Int(x1)) * 60
                b(1) = Int(y1)
                c(1) = Int(60 * (y1 - Int(y1)) + 0.5)
                acd30(1)
            End If
            'Initialize global variables that
            '  must be defined to call positions.
            zac(1, lp) = Int(jp + 0.5)
            zac(2, lp) = gp
            zac(3, lp) = fp
            zac(4, lp) = lk
            zac(5, lp) = skd
            If aw = "6" Then
                ' The last cell is built from the ng table and one character of zzod4 chosen by
                ' the sign index.
                dgvTabela.Rows.Add(CStr(lp), wyraz1, wyraz2, wyraz3, wyraz4, wyraz5, Mid(ng, 2 * a(2) + 1, 2) & "P " & Mid(ng, 2 * b(2) + 1, 2) & _
                                   "N " & Mid(ng, 2 * c(2) + 1, 2) & "O " & Mid(zzod4, da(2), 1))
            Else
                dgvTabela.Rows.Add(CStr(lp), wyraz1, wyraz2, wyraz3, wyraz4, wyraz5, Mid(ng, 2 * a(1) + 1, 2) & "P " & Mid(ng, 2 * b(1) + 1, 2) & _
                                   "N " & Mid(ng, 2 * c(1) + 1, 2) & "O " & Mid(zzod4, da(1), 1))
            End If
            ' lp starts at 1, so row lp - 1 is the row just added; the height matches
            ' dgvTabela_Resize.
            dgvTabela.Rows(lp - 1).Height = 22 * skalaY

            'Kolorowanie
            If aw = "6" Then
                If lk = 1 Then
                    ' The row colour follows lk: for lunar rows only values 1 to 3 are coloured,
                    ' for solar rows 0 to 2.
                    dgvTabela.Rows(lp - 1).DefaultCellStyle.BackColor = Color.FromArgb(152, 152, 152)
                ElseIf lk = 2 Then
                    dgvTabela.Rows(lp - 1).DefaultCellStyle.BackColor = Color.FromArgb(196, 191, 185)
                ElseIf lk = 3 Then
                    dgvTabela.Rows(lp - 1).DefaultCellStyle.BackColor = Color.FromArgb(225, 142, 74)
                End If
            Else
                If lk = 0 Then
                    dgvTabela.Rows(lp - 1).DefaultCellStyle.BackColor = Color.FromArgb(255, 255, 128)
                ElseIf lk = 1 Then
                    dgvTabela.Rows(lp - 1).DefaultCellStyle.BackColor = Color.Gold
                ElseIf lk = 2 Then
                    dgvTabela.Rows(lp - 1).DefaultCellStyle.BackColor = Color.Silver
                End If
            End If

            ' lp counts rows and is incremented only after a row is added; skipped candidates do
            ' not advance it.
            lp = lp + 1
koniec:
            dl = dl + 1
            ' In this mode the loop is bounded by lunation count, not by year, because And binds
            ' tighter than Or. Lunar: from ds = 246.5 the first two candidates are tried, then the
            ' switch comes at 248.5 when y < 5504. Solar: up to 2, 3 or 4 candidates depending on
            ' the year thresholds.
            If lw = "f" And (zw = "4" Or zw = "5") Then
                If aw = "6" And (System.Math.Abs(ds - dl) > 1 And y < 5504 Or System.Math.Abs(ds - dl) > 2) Then
                    aw = "7"
                    'Initialize global variables that
                    '  must be defined to call chart.
                    dl = (y - 2000 + (m - 0.5) / 12) * 12.3685
                    dl = dl + CInt(y > 3145) + CInt(y > 7734)
                    dl = Int(dl)
                    ds = dl
                    Continue Do
                ElseIf aw = "7" And (System.Math.Abs(ds - dl) > 1 And y < 3146 Or System.Math.Abs(ds - dl) > 2 And y < 7735 Or System.Math.Abs(ds - dl) > 3) Then
                    aw = zw
                    frmAstrolog.menuForm.Enabled = True
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
                Continue Do
            End If

            ' The year is recomputed from dl. For yp = 2020 and yk = 2039, dl = 494 gives 2039 and
            ' dl = 495 gives 2040, which ends the loop.
            y = Int(dl / 12.3685 + 2000)
            If y > yk Then Exit Do
        Loop
        ' Unless bw is "anelek", globals for the following chart are set, lpzac receives the row
        ' count, and zw records the current aw.
        If Not bw = "anelek" Then
            odkryj = "zacma"
            nieradix = ""
            sd = sysd
            ' The house-system text in sysd is mapped to a one-letter bezdom code, with "n" for
            ' any other value.
            If sd = "Bez domów" Then
                bezdom = "t"
            ElseIf sd = "Równe od Asc" Then
                bezdom = "a"
            ElseIf sd = "Równe od MC" Then
                bezdom = "m"
            Else
                bezdom = "n"
            End If
            zacmik = False
            lpzac = lp - 1
            konty = False
            zw = aw
        End If

        ' The normal end of the computation; only here does wypełnij become True.
        wypełnij = True
        frmAstrolog.menuForm.Enabled = True
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Turns z1, in minutes and possibly outside 0 to 1439, into g hours, f minutes and, when
    ''' liczSekundy is set, skd seconds, then formats them through the ng table into wyraz.
    ''' </summary>
    Private Sub oblczas()
        'przeliczenie ułamkowego JD na godziny i minuty

        z1 = z1 - 1440 * Int(z1 / 1440)
        ' z1 has just been wrapped: 1500 becomes 60 and -60 becomes 1380. g is the whole hours; f
        ' is whole minutes only when liczSekundy is True, and otherwise keeps its fraction.
        g = Int(z1 / 60)
        If liczSekundy = True Then
            f = Int(z1 - (60 * g))
            skd = 60 * (z1 - (60 * g) - f)
        Else
            f = z1 - (60 * g)
        End If
        ' badf, badg and badd run before formatting, so any changes they make to g and f appear in
        ' the string.
        badf()
        badg()
        badd()
        If liczSekundy = True Then
            ' Each field is looked up as the two characters at position 2 * value + 1 in ng, so
            ' the values must fall within that table.
            wyraz = Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2) + ":" + Mid(ng, 2 * skd + 1, 2)
        Else
            wyraz = Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2)
        End If
    End Sub

    ''' <summary>
    ''' Appends the year to wyraz1. Years up to 0 are shown as Abs(y - 1) with " p.n.e.", so y = 0
    ''' becomes 1 and y = -1 becomes 2.
    ''' </summary>
    Private Sub rok()
        If y > 0 Then
            wyraz1 = wyraz1 & Str(y)
        Else
            wyraz1 = wyraz1 & Str(System.Math.Abs(y - 1)) & " p.n.e."
        End If
    End Sub


    ''' <summary>
    ''' Builds the time-scale text in wyraz0: local mean or true time for sc = "m"; otherwise the
    ''' 19-character slot of czs at 19 * Val(sc) + 1, which for the sc = "0" passed from
    ''' obliczZacmienia is the first slot.
    ''' </summary>
    Private Sub strefka24()
        If sc = "m" Then
            'czas miejscowy, nie występuje w trybie Zaćmienie
            'gdyż uniemożliwia odczytanie daty lokalnego zaćmienia

            If cmp = False Then
                wyraz0 = "czas miejscowy średni"
            Else
                wyraz0 = "czas miejscowy prawdziwy"
            End If
        ElseIf (Val(sc) > 0 And Int(Val(sc)) = Val(sc)) Or Val(sc) = 0 Then
            'strefa czasowa zgodna z czasem letnim
            wyraz0 = "czas " & Trim(Mid(czs, CByte(19 * Val(sc) + 1), 19))
            ' unic = 0 adds the ephemeris-time wording to either zone description.
            If unic = 0 Then wyraz0 = wyraz0 + " efemerydalny"
        Else
            'strefa pośrednia lub inna niż czas zagraniczny letni
            wyraz0 = "strefa czasowa " & sc
            If unic = 0 Then wyraz0 = wyraz0 + " czas efemerydalny"
        End If
    End Sub

    ''' <summary>
    ''' Copies position, size and font size of the six controls into the karta arrays the first time
    ''' it runs; later calls do nothing because blokuj is then False.
    ''' </summary>
    Private Sub wczytajZacmieniaLocal()
        'Wczytanie wymiatów tablicy zaćmień do celów odtworzenia w procedurach 
        'Resize... / Load/ Show. Korzysta na właściwościach właściwych kontroli
        ' w programie frmAstrolog. Ponieważ wartości te ulegają zmianie 
        'w programie Resize w efekcie zmiany skali wymiarów okiennych 
        'koniecznym stalo się zapasiewanie tych wartości w tablicy i 
        ' odtworzne ich za pomocą procedur Resize.
        Dim iC As Short
        Dim Kontrolki() As Control = {picLogo, lblFazy1, lblFazy2, lblAyanamsa, lblCopy, _
                                                       dgvTabela}

        If blokuj Then
            'blokowania jest jednorazowe
            For iC = 0 To Kontrolki.Length - 1
                kartaL(iC) = Kontrolki(iC).Left
                kartaT(iC) = Kontrolki(iC).Top
                kartaW(iC) = Kontrolki(iC).Width
                kartaH(iC) = Kontrolki(iC).Height
                kartaF(iC) = Kontrolki(iC).Font.Size
            Next

            blokuj = False  'jednokrotne wymiary odczytywane są
            'z tablicy, ponieważ ulegają ustawieniu
            'w procedurze Resize
        End If

    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner and, unless blocked, sizes it from frmAstrolog and sets
    ''' the scale factors against a 990 by 640 base; skalaF takes the smaller of the two.
    ''' </summary>
    Private Sub frmZacmienia_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "Zaćmienia"
        'Zakaz przerysovania Astrologa podczas wyłączenia wymiatów z menu Form
        If blokResize = True Or Me.Text <> Nothing Then Exit Sub 'blokada przerysowania podczas wywołania okna Astrologa 
        'za pomocą klawisza F1 lub wyłaczenia wymiatuów za pomocą menu Form
        If lupka = False Then
            'przywróżenie wymiatów domyślnych 
            frmAstrolog.Width = 1000
            ' When lupka is off, the main window is reset to 1000 by 700, which makes this form
            ' 990 by 640 and both scales 1.
            frmAstrolog.Height = 700
        End If
        Me.Width = frmAstrolog.Width - 10 'Użyte dwa wymiary ze względu na formę MDI
        Me.Height = frmAstrolog.Height - 60 'Wymiary pionowe obliczane sa od Me.
        ' For example, a main window of 1500 by 1000 gives 1490 by 940, so skalaX ≈ 1.505, skalaY
        ' ≈ 1.469 and skalaF ≈ 1.469.
        skalaX = Me.Width / 990 'Ustalenie współczynnika skalowania horyzontalnego
        skalaY = Me.Height / 640 'Ustalenie współczynnika skalowania pionowego
        'Zwykłe dopasowanie może występować tylko po izmianie wymiarów okna
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX 'Ustalenie współczynnika skalowania fontu
        'Przerysowywanie okna program jest wykonywany z pozycji procedury frmAstrolog.Timer1
    End Sub

    ''' <summary>
    ''' Attaches the form to frmAstrolog, records lupka in skalaFormy as the baseline for later
    ''' toggle detection, captures the layout and runs the computation.
    ''' </summary>
    Private Sub frmZacmienia_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.MdiParent = frmAstrolog
        forma = "Zaćmienia"

        'Ustawienie kopii wlącznika wymiatów skali podczas uruchomienia programu. 
        skalaFormy = lupka

        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing


        ' The layout must be captured before any rescaling, because frmZacmienia_Resize scales
        ' from these saved values and not from the current ones.
        wczytajZacmieniaLocal()

        ' On a normal start the main window is made transparent and Timer1 is started before
        ' computing; a copy request just recomputes and clears kopiuj.
        If (kopiuj = False) Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            obliczZacmienia()
        Else
            'Przerysowanie zaćmienia
            obliczZacmienia()
            kopiuj = False
        End If
    End Sub

    Private Sub dgvTabela_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTabela.CellContentClick
        ' The first cell holds CStr(lp), so lfazy receives the zac index of the clicked row.
        lfazy = Me.dgvTabela.CurrentRow.Cells("colId1").Value
    End Sub

    ''' <summary>
    ''' Resizes the form to fill frmAstrolog and, only when lupka differs from skalaFormy, rescales
    ''' every captured control from the karta arrays by skalaX and skalaY.
    ''' </summary>
    Private Sub frmZacmienia_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim iC As Short
        Dim Kontrolki() As Control = {picLogo, lblFazy1, lblFazy2, lblAyanamsa, lblCopy, _
                                                       dgvTabela}

        forma = "Zaćmienia"
        Me.Left = 0
        Me.Top = 0

        ' A non-empty title or blokResize stops all further handling, exactly as in the Activated
        ' handler.
        If blokResize = True Or Me.Text <> Nothing Then Exit Sub

        'Pobranie nowej wielkości okna aktywnego 
        Me.Width = frmAstrolog.Width - 10 'Użyte dwa wymiary ze względu na formę MDI
        Me.Height = frmAstrolog.Height - 60 'Wymiary pionowe obliczane sa od Me.

        If lupka Then
            skalaX = Me.Width / 990    'Ustalenie wsp. skal. horyzontalnego
            skalaY = Me.Height / 640   'Ustalenie wsp. skal. pionowego
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX 'Ustalenie wsp. skal. fontu
        Else
            skalaX = 1
            skalaY = 1
        End If

        'Przerysowywanie okna won na aktywnej kopii wymiarów formy, 
        'po uruchomieniu programu
        If blokuj And lupka = True Then
            ' On the first resize with lupka on, the geometry has not been captured yet, so the
            ' main window is hidden, the timer is started and the layout is captured.
            MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajZacmieniaLocal()
        End If
        ' zmianaRozmiaru is True only when lupka differs from skalaFormy. The later exit test then
        ' stops here whenever they match, and also when a scale is 0.
        zmianaRozmiaru = Not (lupka = skalaFormy) 'Ustalenie czy wylącznik wymiatów został przestawony
        'w trakcie pracy formy

        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing : Exit Sub

        'Sprawdzenie czy pobrane wymiary podczas wykonania procedury are nonzero, unless will crash the skaling proces.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then Exit Sub

        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing

        'czy wymiary nie zostały uzyskane z menu Form z polecenia "Original Size"?
        If Not (blokuj) Then
            ' Scales from the saved originals, not from current sizes, so repeated resizes do not
            ' compound. For example, saved width 300 at skalaX = 1.5 gives 450; fonts are scaled
            ' by skalaY only.
            For iC = 0 To Kontrolki.Length - 1
                Kontrolki(iC).Left = kartaL(iC) * skalaX
                Kontrolki(iC).Top = kartaT(iC) * skalaY
                Kontrolki(iC).Width = kartaW(iC) * skalaX
                Kontrolki(iC).Height = kartaH(iC) * skalaY
                Kontrolki(iC).Font = New System.Drawing.Font(Kontrolki(iC).Font.Name, kartaF(iC) * skalaY, Kontrolki(iC).Font.Style, Kontrolki(iC).Font.Unit)
            Next

            ' The ayanamsa label is right-aligned to the grid again after the grid has been
            ' rescaled.
            lblAyanamsa.Left = dgvTabela.Left + dgvTabela.Width - lblAyanamsa.Width

        End If

        'Przywrócenie tapety przed opuszczenieniem przez formę Widokow Ukłądu Słonecznego aktywengo stanu 
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then
            ' The background is restored only for uniform scales (both 1 or both above 1) and
            ' while wejscie is False.
            Me.BackgroundImage = My.Resources.niebo5
        End If

        'Ustawienie wartości false w przypadku wymiarów domyślnych 
        'Ponieważ procedura Resize jest uruchmiana dla każdej kontroli 
        'Reset musi być wykonany po obróbce wielokontrolnej
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
            ' For those uniform scales the baseline is synced, so later Resize events exit early
            ' until lupka changes again; mixed scales leave them out of sync, so the next resize
            ' scales again.
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If

    End Sub

    ''' <summary>
    ''' Rescales header font, header height, row template, column widths and cell fonts from the
    ''' fixed base sizes, so the grid keeps the same proportions at any scale.
    ''' </summary>
    Private Sub dgvTabela_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvTabela.Resize
        'Ustawienie kart wymiatów datagridview za pomocą skalaX y skalaY
        Dim i As Short

        dgvTabela.ColumnHeadersDefaultCellStyle.Font = New System.Drawing.Font(dgvTabela.ColumnHeadersDefaultCellStyle.Font.Name, 8.25 * skalaY, dgvTabela.ColumnHeadersDefaultCellStyle.Font.Style, dgvTabela.ColumnHeadersDefaultCellStyle.Font.Unit)
        dgvTabela.ColumnHeadersHeight = 25 * skalaY
        dgvTabela.RowTemplate.Height = 22 * skalaY

        colId1.Width = 40 * skalaX
        colId1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 11.25 * skalaY)
        colData1.Width = 195 * skalaX
        colData1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 11.25 * skalaY)
        colCzas.Width = 120 * skalaX
        colCzas.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 11.25 * skalaY)
        colZac1.Width = 140 * skalaX
        colZac1.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 11.25 * skalaY)
        colzac2.Width = 140 * skalaX
        colzac2.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 11.25 * skalaY)
        colZac3.Width = 140 * skalaX
        colZac3.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 11.25 * skalaY)
        colPozycja.Width = 175 * skalaX
        ' The position column uses its own font family for the string built from ng and zzod4.
        colPozycja.DefaultCellStyle.Font = New System.Drawing.Font("Astrolog4", 11.25 * skalaY)
        ' Existing rows are resized only after a finished computation, when rows 0 to lp - 2 are
        ' the rows that were added.
        If wypełnij Then
            For i = 1 To lp - 1
                dgvTabela.Rows(i - 1).Height = 22 * skalaY
            Next
        End If
    End Sub

    ''' <summary>
    ''' Restores the background when this form becomes visible as the active form, and drops it when
    ''' hidden with lupka on while another form is active; wejscie records which of the two
    ''' happened.
    ''' </summary>
    Private Sub frmZacmienia_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And forma = "Zaćmienia" Then
            'Przywrócenie tapezy podczas jej skasowania
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo5
            wejscie = False
        ElseIf lupka = True And Not forma = "Zaćmienia" And Me.Visible = False Then
            'Skasowanie tapety w chwile przed opuszczenieniem przez formę Widoki UKładu Słonecznego
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    ''' <summary>
    ''' Re-syncs the scaling baseline when focus leaves, so only a lupka change made after this
    ''' point triggers rescaling in frmZacmienia_Resize.
    ''' </summary>
    Private Sub frmZacmienia_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

End Class
