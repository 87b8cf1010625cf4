' Date, layout and time-zone checks for a chart calculation, all working through module-level
' variables rather than return values. SprawdzDzienTygodnia leaves a weekday number in dt.
' SprawdzHoryzont and SprawdzMiejsce adjust positions of up to twelve numbered items held in Hor,
' Ver and wspx, guided by flags in a, b and wla, and report through skok, skik, byl and z3–z5.
' SprawdzStrefe picks the zone code sc and moves the clock fields g and f to match. Both
' SprawdzMiejsce and SprawdzStrefe write the shared zet. standardZakres fills the zasp table from
' standard.dat.
Imports System.Math

Partial Module Proced
    'Sprawdza dzień tygodnia (11.12.06)
    Public Sub SprawdzDzienTygodnia(ByVal par1 As Integer _
                                    , ByVal par2 As Integer _
                                    , ByVal par3 As Integer)
        ' Computes the Julian Day at 0h of the given day, month and year, then reduces it to a
        ' weekday stored in the module variable dt.
        Dim a As Integer
        Dim b As Integer
        Dim d As Integer
        Dim dz As Double
        Dim m As Integer
        Dim y As Integer

        d = par1
        m = par2
        y = par3

        ' In October 1582, day 5 is moved to 15 and day 14 is moved to 4 before the calendar test
        ' below.
        If y = 1582 And m = 10 And d = 5 Then
            d = 15
        ElseIf y = 1582 And m = 10 And d = 14 Then
            d = 4
        End If

        If y > 1582 Or (y = 1582 And m > 10) Or (y = 1582 And m = 10 And d > 14) Then
            ' A VB comparison yields True = -1, so January and February count as months 13 and 14
            ' of the previous year. For example, February 2000 becomes m = 14, y = 1999.
            y = y + (m < 3)
            m = m - 12 * (m < 3)
            a = Int(y / 100)
            ' The Gregorian correction applies only to dates after 14 October 1582. Julian dates
            ' take b = 0.
            b = 2 - a + Int(a / 4)
        ElseIf y < 1582 Or (y = 1582 And m < 10) Or (y = 1582 And m = 10 And d < 5) Then
            y = y + (m < 3)
            m = m - 12 * (m < 3)
            b = 0
        End If

        ' Worked example for 1 January 2000: y = 1999, m = 13, a = 19, b = -13, giving 2452653 +
        ' 428 + 1 - 13 - 1524.5 = 2451544.5.
        dz = Int(365.25 * (y + 4716)) + Int(30.6001 * (m + 1)) + d + b - 1524.5

        ' This is (JD + 1.5) mod 7, so 0 is Sunday. For 2451544.5, 2451546 mod 7 = 6, which is
        ' Saturday.
        dt = (dz + 1.5) - 7 * Int((dz + 1.5) / 7)
    End Sub
    'Sprawdzenie horyzontalności obszarów
    Public Sub SprawdzHoryzont(ByVal ls As Short, ByVal param As Double)
        ' param arrives by value and is narrowed locally. Its final value goes to skik, and any
        ' vertical shift goes to skok.
        Dim v1 As Single
        Dim v2 As Single
        Dim p As Short
        Dim dd As Short
        ' When ik > 1, the routine returns before skok and skik are touched, so both keep their
        ' previous values.
        If ik > 1 Then Exit Sub
        skok = 0.0#
        If wew(l2) = 1 Then
            Do
                ' wyraz3 holds two-character item numbers, and each one is converted to a Short.
                For p = 1 To Len(wyraz3) / 2
                    dd = Mid(wyraz3, 2 * p - 1, 2)
                    If Ver(ls, l2) = Ver(ls, dd) And l1 <> dd Then
                        ' The allowed band around Hor(ls, l1) runs from param*(1-lk)/2 - 1/3 below
                        ' it to param*(lk-1)/2 + 1/3 above it. Three cases are tested, depending
                        ' on which side of 5 the values lie.
                        If Hor(ls, l1) = 5 And (Hor(ls, dd) < 5 And Hor(ls, dd) > Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3 Or Hor(ls, dd) > 5 And Hor(ls, dd) < Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3) Then Exit For
                        If Hor(ls, l1) < 5 And (Hor(ls, dd) < 5 And Hor(ls, dd) > Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3 Or Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 6 > 5) Then Exit For
                        If Hor(ls, l1) > 5 And (Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 6 < 5 Or Hor(ls, dd) > 5 And Hor(ls, dd) < Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3) Then Exit For
                    End If
                Next
                ' The outer loop repeats only if the For loop exited early, meaning some listed
                ' item still clashes, and only while param stays at or above 1/3.
                param = param - 1 / 6
            Loop While param >= 1 / 3 And p <> Len(wyraz3) / 2 + 1
            param = param - 1 / 6
            dd = 13
        Else
            Do
                ' Measures the largest overlap into the band. v1 comes from items whose wla
                ' partner lies below l1, and v2 from those above. Each pass shrinks param by 1/6
                ' until both overlaps fall under 0.01.
                v1 = 0.0#
                v2 = 0.0#
                dd = 1
                Do
                    If Ver(ls, l2) = Ver(ls, dd) And l2 <> dd And a(dd) = 1 And b(dd) = ls Then
                        If Hor(ls, wla(dd)) < Hor(ls, l1) And Hor(ls, dd) - (Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3) > v1 Then
                            v1 = Hor(ls, dd) - (Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3)
                        ElseIf Hor(ls, wla(dd)) > Hor(ls, l1) And Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, dd) > v2 Then
                            v2 = Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, dd)
                        End If
                    End If
                    dd = dd + 1
                Loop While dd <= 12
                param = param - 1 / 6
            Loop While param >= 1 / 3 And (Abs(v1) >= 1 / 100 Or Abs(v2) >= 1 / 100)
            ' Undoes the final 1/6 decrement made by the last pass of the loop.
            param = param + 1 / 6
            ' A positive skok pushes upward by v1, and a negative skok pushes downward by v2,
            ' whichever overlap is larger.
            If v1 > v2 Then skok = v1 Else skok = -v2
            If Abs(skok) > 1 / 100 Then
                v1 = 0.0#
                v2 = 0.0#
                dd = 1
                Do
                    ' Repeats the overlap test against the shifted band, this time excluding l1
                    ' rather than l2.
                    If Ver(ls, l2) = Ver(ls, dd) And l1 <> dd And a(dd) = 1 And b(dd) = ls Then
                        If Hor(ls, wla(dd)) < Hor(ls, l1) And Hor(ls, dd) - (skok + Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3) > v1 Then
                            v1 = Hor(ls, dd) - (skok + Hor(ls, l1) + param * (1 - lk) / 2 - 1 / 3)
                        ElseIf Hor(ls, wla(dd)) > Hor(ls, l1) And skok + Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, dd) > v2 Then
                            v2 = skok + Hor(ls, l1) + param * (lk - 1) / 2 + 1 / 3 - Hor(ls, dd)
                        End If
                    End If
                    dd = dd + 1
                Loop While dd <= 12
                ' When overlap remains after the shift and lk > 1, param is scaled down in
                ' proportion to the room still left.
                If lk > 1 And (v1 > 1 / 100 Or v2 > 1 / 100) Then param = param * ((lk - 1) / 2 - v1 - v2) / (lk - 1) / 2
            End If
        End If
        skik = param
    End Sub
    'Usuwa zbędne znaki z "kom"
    Public Sub SprawdzKom()
        ' Rewrites kom character by character. An empty kom makes one pass, appends nothing and
        ' stays empty.
        Dim lc As Integer
        Dim s As String
        Dim st As String
        lc = 0
        st = ""
        Do
            lc = lc + 1
            s = Mid(kom, lc, 1)
            If s = "*" Or s = "/" Or s = "?" Then s = " "
            st = st + s
        Loop Until lc >= Len(kom)
        kom = st
    End Sub
    'Sprawdza, czy kolizja
    Public Sub SprawdzMiejsce(ByVal ls As Short)
        ' byl is cleared first, so an early exit for an item whose a flag is set still reports no
        ' collision.
        byl = 0
        If a(k2) Then Exit Sub
        ' The starting position is clamped to the range 0–90. Later nudges are not clamped.
        If wspx(ls, k2) < 0 Then
            wspx(ls, k2) = 0
        ElseIf wspx(ls, k2) > 90 Then
            wspx(ls, k2) = 90
        End If
        Dim cct As Integer = 0
        ' With no wyraz3 list, the call is counted in k1 and in done for the item's Ver group.
        ' Otherwise z3 starts at 0 and flags a collision.
        If wyraz3 = "" Then
            k1 = k1 + 1
            done(ls, Ver(ls, k2)) = done(ls, Ver(ls, k2)) + 1
        Else
            z3 = 0
        End If
        Dim p As Integer
        Dim pnz As Integer
        Dim xv As Byte
        Dim pz As Short
        Do
            xv = 0
            cct = cct + 1
            p = 1
            While p <= 12
                ' Items 11, 6 and 12 are skipped when lw is neither "%" nor "k" and yy1 is outside
                ' -1 to 2499. Item 6 is also skipped when wysCer is false, and item 12 when wysEri
                ' is false.
                If k2 <> p And Not (p = 11 And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500)) And Not (p = 6 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysCer)) And Not (p = 12 And (lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) Or Not wysEri)) Then
                    ' A collision means another active item on the same Ver row lies fewer than 3
                    ' units away.
                    If p <> k2 And a(p) = 1 And Ver(ls, k2) = Ver(ls, p) AndAlso Abs(wspx(ls, p) - wspx(ls, k2)) < 3 Then
                        If wyraz3 = "" Then
                            byl = k2
                        Else
                            z3 = 1
                            z4 = wspx(ls, k2)
                        End If
                        If a(wla(p)) = 1 And a(wla(k2)) = 1 Or wyraz3 <> "" Then
                            ' Because True = -1, k2 moves one unit away from the side of its
                            ' partner. If wla(p) lies right of wla(k2), k2 moves left by one.
                            wspx(ls, k2) = wspx(ls, k2) _
                                            + (wspx(ls, wla(p)) > wspx(ls, wla(k2))) _
                                            - (wspx(ls, wla(p)) <= wspx(ls, wla(k2)))
                        Else
                            ' On the third visit to this row, if exactly two other items share
                            ' k2's wla partner, k2 is placed midway between them instead of being
                            ' nudged.
                            If done(ls, Ver(ls, k2)) = 3 And byl > 0 Then
                                Dim am As Double
                                Dim ai As Double
                                am = 0.0#
                                ai = 120.0#
                                pnz = 0
                                pz = 1
                                Do
                                    If wla(pz) = wla(k2) And wla(pz) <> pz And pz <> k2 And wspx(ls, pz) > 0 Then
                                        pnz = pnz + 1
                                        If wspx(ls, pz) > am Then
                                            am = wspx(ls, pz)
                                        End If
                                        If wspx(ls, pz) < ai Then
                                            ai = wspx(ls, pz)
                                        End If
                                    End If
                                    pz = pz + 1
                                Loop While pz <= 12
                                If pnz = 2 Then
                                    ' zet holds a running sum of positions, so the old value is
                                    ' removed and the new one added.
                                    zet = zet - wspx(ls, k2)
                                    wspx(ls, k2) = (ai + am) / pnz
                                    zet = zet + wspx(ls, k2)
                                    byl = 0
                                    Exit Sub
                                Else
                                    ' Moves k2 one unit away from p. For example, with p at 40 and
                                    ' k2 at 38, k2 goes to 37.
                                    wspx(ls, k2) = wspx(ls, k2) _
                                                    + (wspx(ls, p) >= wspx(ls, k2)) _
                                                    - (wspx(ls, p) < wspx(ls, k2))
                                End If
                            Else
                                wspx(ls, k2) = wspx(ls, k2) _
                                                + (wspx(ls, p) >= wspx(ls, k2)) _
                                                - (wspx(ls, p) < wspx(ls, k2))
                            End If
                        End If
                        ' Any nudge forces another full pass, up to 10 passes in all.
                        xv = 1
                        If wyraz3 <> "" Then z5 = wspx(ls, k2)
                    End If
                End If
                p = p + 1
            End While
        Loop While xv And cct <> 10
    End Sub
    Public Sub SprawdzRecepcje()
        ' byl stays 1 when the pair is excluded or is not mutual. It becomes 0 only when l0 and l1
        ' point to each other through wla, in which case both are marked c = 2.
        byl = 1
        ' The clause about item 11 counts only when one of the pair is also 6 or 12.
        If l0 = l1 Or ((l0 = 6 Or l0 = 12 Or l1 = 6 Or l1 = 12) _
          And (iDruk(9) < 2 _
                Or lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500) _
                Or (l0 = 6 Or l1 = 6) And Not wysCer _
                Or (l0 = 12 Or l1 = 12) And Not wysEri _
                Or (l1 = 11 Or l0 = 11) And lw <> "%" And lw <> "k" And (yy1 < -1 Or yy1 >= 2500))) Then Exit Sub
        If wla(l0) = l1 And wla(l1) = l0 Then
            c(l0) = 2
            c(l1) = 2
            byl = 0
        End If
    End Sub
    Public Sub SprawdzStrefe(ByVal par As Byte)
        ' scs keeps the incoming zone so that the clock shift below can be measured against it.
        scs = sc
        If tetka = "0" Then
            'Nie
            Exit Sub
        ElseIf tetka = "t" And y < 1884 Then
            'Tetka t
            g = g + Val(sct15) - Val(sc)
            ' For "t" before 1884, the hour moves by the difference between sct15 and the old sc,
            ' and the shared adjustment code below is skipped.
            sc = sct15
            scold = tetka
            Exit Sub
        ElseIf tetka = "m" And y < 1884 Then
            'Tetka Moskwa
            sc = "m"
            scold = tetka
            Exit Sub
        ElseIf tetka = "n" Then
            'GMT
            sc = "0"
            Exit Sub
        ElseIf tetka = "s" Then
            ' ZnajdzTetke may change tetka. scdek is used only if tetka is still "s".
            ZnajdzTetke()
            If tetka = "s" Then sc = scdek
        ElseIf ojciec = "dane" Then
            'z okienka
            With frmDane
                'sprawdza czy GMT
                If .chkGMT.Checked Then
                    sc = "0" : tetka = "n" : zmiana = "n"
                    Exit Sub
                End If
                'sprawdza czy Moskwa przed 1884
                If .txtStrefa.Text = "m" And y < 1884 Then
                    sc = "m" : tetka = "m" : zmiana = "n"
                    Exit Sub
                End If
                'sprawdza dla innych miast
                TabeleStref()
            End With
        Else
            ' A zmiana of "0" is turned into "n", and the routine returns without any table lookup
            ' or clock shift.
            If zmiana = "0" Then
                zmiana = "n"
                Exit Sub
            ElseIf zmiana = "n" Or zmiana = "t" Or zmiana = "h" Or zmiana = "u" Or zmiana = "z" Then
                'sprawdza dla innych miast
                TabeleStref()
            End If
        End If
        If sc <> scs And (zmiana = "t" Or zmiana = "h" Or zmiana = "z" Or zmiana = "u") Then
            'Przestawienie zegara godziny/minuty
            zet = Val(sc) - Val(scs)
            If zet = Int(zet) Then
                g = g + zet
            Else
                g = g + Int(zet)
                f = f + Int(60 * (zet - Int(zet)) + 0.5)
                badf()
            End If
            badg()
            badd()
        ElseIf zmiana = "k" Then
            'Przestawienie zegara komputera
            If ojciec = "dane" Then frmDane.Czas.Value = New Date(y, m, d, g, f, 0)
        End If
        ' par = 1 skips the summer-time recheck.
        If par = 1 Then Exit Sub
        'Sprawdzanie czy strefa letnia
        If zmiana = "u" Then
            scs = sc
            ' TabeleStref is called again only in the months mtab1 or mtab2. Any resulting change
            ' of sc shifts the clock the same way as above.
            If m = mtab1 Or m = mtab2 Then TabeleStref()
            If sc <> scs Then
                'przestawienie zegara godziny/minuty
                zet = Val(sc) - Val(scs)
                If zet = Int(zet) Then
                    g = g + zet
                Else
                    g = g + Int(zet)
                    f = f + Int(60 * (zet - Int(zet)) + 0.5)
                    badf()
                End If
                badg()
                badd()
            End If
        End If
    End Sub
    Public Sub standardZakres()
        Dim xp As Integer
        Dim loop1 As Integer
        Dim xa As Integer
        Dim xb As Integer
        Dim xc As Integer
        ' A nonzero FileNum means a file is still open from before. It is reset to 0 after closing
        ' so this check stays valid.
        If FileNum > 0 Then
            FileClose(FileNum)
        End If

        FileNum = FreeFile()
        FileOpen(FileNum,
                 System.IO.Path.Combine(Application.StartupPath, "standard.dat"),
                 OpenMode.Random,
                 OpenAccess.Read,
                 OpenShare.Shared,
                 2)
        ' The file is read sequentially with xc innermost, then xp, then xb, then xa. Record = 1 +
        ' (xc-1) + 18*(xp-1) + 324*(xb-1) + 5832*xa, giving 29160 records.
        xa = 0
        loop1 = 1
        Do
            xb = 1
            Do
                xp = 1
                Do
                    xc = 1
                    Do
                        FileGet(FileNum, objZ, loop1)
                        ZakresTab = objZ
                        zasp(xa, xp, xc, xb) = ZakresTab.zakresAspektu
                        ' Entries with index 18, or with xb above 15, take copies of entries
                        ' already read. This relies on the loop order: xp = 15 comes before 18,
                        ' and xb = 14 comes before 16.
                        If xp = 18 Or xc = 18 Or xb > 15 Then
                            ' For xa = 0 or 2, pair (18, 15) or (15, 18) copies (15, 16). When xb
                            ' > 15, that (15, 16) entry has itself already been copied from xb =
                            ' 14.
                            If (xp = 18 And xc = 15 Or xc = 18 And xp = 15) And (xa = 0 Or xa = 2) Then
                                zasp(xa, xp, xc, xb) = zasp(xa, 15, 16, xb)
                            ElseIf xb > 15 And xp < 18 And xc < 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, xp, xc, 14)
                            ElseIf xb > 15 And xp = 18 And xc < 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, 15, xc, 14)
                            ElseIf xb > 15 And xp < 18 And xc = 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, xp, 15, 14)
                            ElseIf xb > 15 And xp = 18 And xc = 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, 15, 15, 14)
                            ElseIf xb < 16 And xp = 18 And xc < 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, 15, xc, xb)
                            ElseIf xb < 16 And xp < 18 And xc = 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, xp, 15, xb)
                            ElseIf xb < 16 And xp = 18 And xc = 18 Then
                                zasp(xa, xp, xc, xb) = zasp(xa, 15, 15, xb)
                            End If
                        End If
                        loop1 = loop1 + 1
                        xc = xc + 1
                    Loop While xc <= 18
                    xp = xp + 1
                Loop While xp <= 18
                xb = xb + 1
            Loop While xb <= 18
            xa = xa + 1
        Loop While xa <= 4
        ' Record 29161, the one after the table, holds the setting for iw(5).
        FileGet(FileNum, objZ, loop1)
        ZakresTab = objZ
        iwt5 = ZakresTab.zakresAspektu
        iw(5) = iwt5
        ' kondom is that setting divided by 100, so 250 gives 2.5.
        kondom = iw(5) / 100

        FileClose(FileNum)
        FileNum = 0
        MsgBox("Wczytany został standardowy zakres oddziaływania aspektów", MsgBoxStyle.Information, "Definiowanie zakresu oddziaływania aspektów")

    End Sub

End Module
