' Builds the export file path for PDF or Word output. Computes the Sun's ecliptic longitude and
' latitude for the moment held in v. Searches for the clock time at which the Sun's or the Moon's
' longitude reaches a target value. slonce runs on values left by roboczySlonce and wwp, and solar
' calls it, or ksiezyc, once per search step. solar and soljał share one search scheme: a scaled
' jump, then one-minute steps until the difference changes sign, then linear interpolation. All of
' them read and write module-level state such as g, f, skd, d, jd, ssl and sciezynka.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module Proced
    '****************************************************************************
    ' Procedury.
    '****************************************************************************
    Public Sub sciezkaPDF()
        ' The base folder comes only from zapisDOC and lupa; every later branch appends one file
        ' name to it.
        If zapisDOC = True Then
            sciezynka = System.Windows.Forms.Application.StartupPath & "\Opisy_Word\"
        Else
            sciezynka = System.Windows.Forms.Application.StartupPath & "\Obrazy_pdf\"
            If lupa = True Then sciezynka = sciezynka & "LUPA "
        End If
        If lw = "r" Then
            ' And binds tighter than Or, so this reads odkryj = "" Or (lupa And odkryj = "linie").
            ' An empty odkryj with lupa off still gets the plain Radix name.
            If odkryj = "" Or lupa = True And odkryj = "linie" Then
                sciezynka = sciezynka & "Radix "
                If lupa = True And odkryj = "linie" Then
                    sciezynka = sciezynka & nazwimie & " " & databiezPDF & " " & mt & " wybrane linie aspektów.pdf"
                Else
                    sciezynka = sciezynka & nazwimie & " " & databiezPDF & " " & mt & ".pdf"
                End If
            ElseIf odkryj = "figury" Then
                sciezynka = sciezynka & "Figury planetarne " & gFlag.ToString & " " & nazwimie & ".pdf"
            ElseIf odkryj = "dyspozytorzy" Then
                sciezynka = sciezynka & "Dyspozytorzy " & gFlag.ToString & " " & nazwimie & ".pdf"
            ElseIf odkryj = "sabiany" Then
                sciezynka = sciezynka & "Symbole sabiańskie " & nazwimie & ".pdf"
            End If
        ElseIf horoskop = "zacma" Then
            sciezynka = sciezynka & "Zaćmienie Słońca " & osoba1 & " " & databiezPDF & ".pdf"
        ElseIf lw = "p" Then
            sciezynka = sciezynka & "Porównanie " & nazwimieA & " & " & nazwimieB & ".pdf"
        ElseIf lw = "k" Then
            If horoskop = "wektor" Then
                sciezynka = sciezynka & "Wektor chwili " & nazwimieA & " & " & databiezPDF & " " & mt & ".pdf"
            ElseIf horoskop = "kontaktTrzy" Then
                sciezynka = sciezynka & "Kontakt trzech osób " & nazwimieA & " & " & nazwimieB & " & " & nazwimie3 & " " & mt & ".pdf"
            Else
                sciezynka = sciezynka & "Kontakt "
                If horoskop = "kontaktKrot" Then
                    sciezynka = sciezynka & "po krótszym łuku "
                ElseIf horoskop = "kontaktStar" Then
                    sciezynka = sciezynka & "od osoby starszej "
                ElseIf horoskop = "kontaktMlod" Then
                    sciezynka = sciezynka & "od osoby młodszej "
                End If
                sciezynka = sciezynka & nazwimieA & " & " & nazwimieB & " " & mt & ".pdf"
            End If
        ElseIf lw = "s" Then
            sciezynka = sciezynka & "Solariusz " & y.ToString & " - " & databiezPDF & " " & nazwimieA & ".pdf"
        ElseIf lw = "z" Then
            sciezynka = sciezynka & "Zegar astrologiczny " & databiezPDF & " " & mt & ".pdf"
        ElseIf horoskop = "tranzyty" Then
            sciezynka = sciezynka & "Tranzyty " & databiezPDF & " " & nazwimieA & ".pdf"
        ElseIf horoskop = "tranzegar" Then
            sciezynka = sciezynka & "Zegar tranzytowy " & databiezPDF & " " & mt & " " & nazwimieA & ".pdf"
        ElseIf horoskop = "tranzGraf" Then
            sciezynka = sciezynka & "Tranzyty graficzne Urana "
            If ld = 0 Then
                sciezynka = sciezynka & ytd.ToString & " półrocze 1 " & nazwimieA & ".pdf"
            Else
                sciezynka = sciezynka & ytd.ToString & " półrocze 2 " & nazwimieA & ".pdf"
            End If
        ElseIf typ = 1 Then
            sciezynka = sciezynka & horoskop & " " & osoba1 & ".pdf"
        ElseIf typ = 2 Then
            sciezynka = sciezynka & horoskop & " " & osobaA1 & " & " & osobaB1 & ".pdf"
        End If
        If zapisDOC = True Then
            ' Every name above ends in ".pdf", so cutting four characters swaps the extension,
            ' e.g. "...Radix X.pdf" becomes "...Radix X.docx".
            sciezynka = Left(sciezynka, Len(sciezynka) - 4) & ".docx"
        End If
    End Sub
    Public Sub slonce()
        Dim t1, tds, ss, dlFK5 As Double
        Dim k As Integer

        elp = 0
        ' tm and tn are both derived from v, which solar sets as j3 + g0 before calling this; tm
        ' drives the periodic series below.
        tm = v / 365250
        v1 = v
        roboczySlonce()
        p1Old = p(1)
        dde = 1
        If odkryj = "Elekcja" Or odkryj = "elekcja" Or dde = 1 _
            Or dde = 2 And horoskop = "tranzOkres" _
            And (rw = 2 And kw = 4 _
            Or lw = "f" And sc = "0" And aw = "1" And bw = "2" _
            And kw = 4 And Not aspefem _
            Or Left(horoskop, 7) = "szukAsp") _
            Or horoskop = "horarna" Then GoTo L0
        For k = 0 To 3 : p(1) = teZero
            If p(1) <> 0 Then GoTo L0
        Next k
        p(1) = lzet1
' From here v1 is recomputed from jd, so wwp works with jd rather than the v used for tm.
L0:     v1 = jd - 2451545
        wwp(1)

        '---------------------------------------------------------------------------
        ' Długość Słońca.

        z(1) = lzet / q + 180
        ' Int floors, so the result lands in [0, 360): 370 becomes 10, and -5 becomes -5 - 360 *
        ' (-1) = 355.
        z(1) = z(1) - 360 * Int(z(1) / 360)

        '---------------------------------------------------------------------------
        ' Szerokość Słońca.

        va(1) = -bzet / q

        '---------------------------------------------------------------------------
        ' Wyrazy tn, t1 i tds są przydatne w obliczeniach.

        tn = v / 36525
        t1 = z(1) - 1.397 * tn - 0.00031 * tn ^ 2
        dlFK5 = -0.09033
        ' t1 is in degrees and q converts it for Math.Cos and Math.Sin. The result ss is in
        ' arcseconds and is added to the latitude at the end.
        ss = 0.03916 * (Math.Cos(t1 * q) - Math.Sin(t1 * q))
        tds = 3548.193 + 118.568 * Math.Sin(87.5287 * q + 359993.7286 * tm * q) _
            + 2.476 * Math.Sin(85.0561 * q + 719987.4571 * tm * q) _
            + 1.376 * Math.Sin(27.8502 * q + 4452671.1152 * tm * q) _
            + 0.119 * Math.Sin(73.1375 * q + 450368.8564 * tm * q) _
            + 0.114 * Math.Sin(337.2264 * q + 329644.6718 * tm * q) _
            + 0.086 * Math.Sin(222.54 * q + 659289.3436 * tm * q) _
            + 0.078 * Math.Sin(162.8136 * q + 9224659.7915 * tm * q) _
            + 0.054 * Math.Sin(82.5823 * q + 1079981.1857 * tm * q) _
            + 0.052 * Math.Sin(171.5189 * q + 225184.4282 * tm * q) _
            + 0.034 * Math.Sin(30.3214 * q + 4092677.3866 * tm * q) _
            + 0.033 * Math.Sin(119.8105 * q + 337181.4711 * tm * q) _
            + 0.023 * Math.Sin(247.5418 * q + 299295.6151 * tm * q) _
            + 0.023 * Math.Sin(325.1526 * q + 315559.556 * tm * q) _
            + 0.021 * Math.Sin(155.1241 * q + 675553.2846 * tm * q) _
            + 7.311 * tm * Math.Sin(333.4515 * q + 359993.7286 * tm * q) _
            + 0.305 * tm * Math.Sin(330.9814 * q + 719987.4571 * tm * q) _
            + 0.01 * tm * Math.Sin(328.517 * q + 1079981.1857 * tm * q) _
            + 0.309 * tm ^ 2 * Math.Sin(241.4518 * q + 359993.7286 * tm * q) _
            + 0.021 * tm ^ 2 * Math.Sin(205.0482 * q + 719987.4571 * tm * q)
        tds = tds + 0.004 * tm ^ 2 * Math.Sin(297.861 * q + 4452671.1152 * tm * q) _
            + 0.01 * tm ^ 3 * Math.Sin(154.7066 * q + 359993.7286 * tm * q)
        ' The series sum is scaled by rzet here; like dlFK5 and dksi it is in arcseconds, hence
        ' the / 3600 below.
        tds = -0.005775518 * rzet * tds
        nutacja()
        epsylon()
        ' dksi is read right after nutacja() and epsylon(), so those calls must come first. The
        ' sum is wrapped again because the correction can push z(1) past 0° or 360°.
        z(1) = z(1) + (dlFK5 + dksi + tds) / 3600
        z(1) = z(1) - 360 * Int(z(1) / 360)
        va(1) = va(1) + ss / 3600
        R(1) = rzet
        s(1) = z(1)
    End Sub
    Public Sub solar(ByVal parametr As String)
        Dim a, poprz, uJul As Integer
        Dim diff, przest, poprzDiff, ss As Double

        ' With "sol" the setup is skipped, so ssl, lun, j3 and the time fields must already hold
        ' values from an earlier run; a and poprz still start at 0 as fresh locals.
        If parametr = "sol" Then GoTo L2
L1:     a = 0

        '--------------------------------------------------------------------
        ' Przygotowujemy parametry funkcji solara.

        If elekt = 1 Then

            ' Elekcja całodniowa we wskazanym dniu.

            ssl = 30 * da(2)
            If horoskop = "pusty" Then
                ssl = ssl + 30 * np
                ' Adding 30 * np advances the target by one 30° step per call, and np counts the
                ' calls.
                ssl = ssl - 360 * Int(ssl / 360)
                np = np + 1
            End If
            lun = 109

        ElseIf elekt = 2 Then

            lun = 109
        ElseIf lw = "s" Or horoskop = "profekcja" Or lw = "t" And horoskop = "doradixu" And bw = "1" Then

            ' Solariusz, profekcje i tranzyty do horoskopu urodzeniowego.

            m = mmA : d = ddA
            g = 0
            f = 0
            skd = 0
            ssl = sA(1)
            lun = 1461
        ElseIf lw = "l" Or lw = "t" And horoskop = "doradixu" And bw = "2" Then

            ' Lunariusz lub tranzyty do horoskopu księżycowego.

            g = 0
            f = 0
            skd = 0
            ssl = sA(2)
            lun = 109
        End If
        datajul()

        gdwa()
        uni()
        j3 = jd - 2451545
        ' j3 is the day count with the time of day removed, so adding g0 inside the loop gives v
        ' for any trial time.
        j3 = j3 - g0

        '--------------------------------------------------------------------
        ' Wielka pętla.
        ' Korygujemy czas, aby uzyskać wymaganą długość.

L2:
        Do

            ' g0 is the trial time in days: hours g less lh, plus minutes f, plus seconds skd,
            ' divided by 1440 minutes.
            g0 = (60 * (g - lh) + f + skd / 60) / 1440
            v = j3 + g0
            If elekt = 0 And (lw = "s" Or horoskop = "profekcja" Or lw = "r" Or lw = "f" Or lw = "n" Or lw = "t" And _
                horoskop = "doradixu" And bw = "1") Then
                ipoz = 1
                slonce()
                przest = z(1)
            ElseIf lw = "l" Or lw = "#" Or lw = "t" And horoskop = "doradixu" And bw = "2" Or elekt > 0 Then
                ipoz = 2
                ksiezyc()
                przest = z(2)
            End If
            diff = przest - ssl

            '--------------------------------------------------------------------
            ' Przejście przez 0°/360°. Usuwamy przeskok.

            If Math.Abs(diff) > 180 Then diff = diff - 360 * Math.Sign(diff)

            '--------------------------------------------------------------------
            ' Aktualizacja i korekta.

            If a = 0 Or a = 1 And Math.Abs(diff) > 0.1 Then
                ' Phase a = 1 treats lun as minutes per degree of error. With lun = 1461 and diff
                ' = 0.5, f drops by 730.5. This repeats while |diff| > 0.1 and f keeps changing;
                ' poprz stops it once a step leaves f unchanged.
                f = f - lun * diff
                If a = 0 Or poprz <> f Then
                    a = 1
                    poprz = f
                    GoTo L2
                End If
            End If

            If a = 1 Then
                a = 2
                ' After the coarse phase, uJul is the one-minute step that shrinks diff. The loop
                ' walks f by uJul until diff no longer has the opposite sign of uJul, which means
                ' the target was reached or crossed.
                uJul = -Math.Sign(diff)
            End If

            If Not (diff * uJul < 0) Then Exit Do
            poprzDiff = diff
            f = f + uJul
        Loop

        If diff * uJul > 0 Then
            ' This is linear interpolation between the last two minutes. With poprzDiff = -0.02,
            ' diff = 0.01 and uJul = 1, ss = 0.667, so the crossing sits a third of a minute
            ' before f.
            ss = poprzDiff / (poprzDiff - diff)
        ElseIf diff * uJul = 0 Then
            ss = 1
        End If
        przest = 60 * (g - lh) + f - uJul * (1 - ss)

        '--------------------------------------------------------------------
        ' Korekta długości geogr.

        If sc = "m" And lw <> "#" Then przest = przest + 4 * (l1m + l2m / 60)
        g = Int(przest / 60)
        ' Splits the total minutes: przest = 125.5 gives g = 2. It then gives either f = 5 and skd
        ' = 30, or f = 5.5 and skd = 0.
        If liczSekundy = True Then
            f = Int(przest - 60 * g)
            skd = 60 * przest - 3600 * g - 60 * f
        Else
            f = przest - 60 * g
            skd = 0
        End If
        badf()
        badg()

        '--------------------------------------------------------------------
        ' Sprawdzamy, czy znaleźliśmy dzień.

        If d < 1 And (lw = "l" Or lw = "t" And horoskop = "doradixu" And bw = "2") Then
            d = 28 : GoTo L1
        End If
        badd()
        If sc <> "m" Then sc = "0"
        ' In a single-line If, both statements after Then depend on the condition.
        If lw <> "#" Then zmiana = "u" : SprawdzStrefe(2)
        datajul()
    End Sub
    Public Sub soljał()
        Dim a, poprz, lun, uJul As Integer
        Dim days, przest, j3, diff, ss As Double

        a = 0
        ' The target is the next multiple of 30 above s(2): 47 gives 60, and exactly 60 gives 90.
        ssl = 30 * (Int(s(2) / 30) + 1)
        lun = 109
        datajul()
        gdwa()
        uni()
        j3 = jd - 2451545
        j3 = j3 - g0
        Do
            ' Unlike solar, seconds are left out of the trial time, and j3 and lun are locals
            ' here.
            g0 = (60 * (g - lh) + f) / 1440
            v = j3 + g0
            ipoz = 2
            ksiezyc()
            przest = s(2)
            diff = przest - ssl

            '--------------------------------------------------------------------
            ' Przejście przez 0°/360°. Usuwamy przeskok.

            If Math.Abs(diff) > 180 Then diff = diff - 360 * Math.Sign(diff)

            '--------------------------------------------------------------------
            ' Aktualizacja i korekta.

            If a = 0 Or a = 1 And Math.Abs(diff) > 0.1 Then
                f = f - lun * diff
                If a = 0 Or poprz <> f Then
                    a = 1
                    poprz = f
                    ' L2 labels the Loop line, so this jump starts the next pass with the updated
                    ' f.
                    GoTo L2
                End If
            End If

            If a = 1 Then
                a = 2
                uJul = -Math.Sign(diff)
            End If

            If Not (diff * uJul < 0) Then Exit Do
            days = diff
            f = f + uJul
L2:     Loop

        If diff * uJul > 0 Then
            ss = days / (days - diff)
        ElseIf diff * uJul = 0 Then
            ss = 1
        End If
        przest = 60 * (g - lh) + f - uJul * (1 - ss)

        '--------------------------------------------------------------------
        ' Korekta długości geogr.

        If sc = "m" Then przest = przest + 4 * (l1m + l2m / 60)
        g = Int(przest / 60)
        If liczSekundy = True Then
            f = Int(przest - 60 * g)
            skd = 60 * przest - 3600 * g - 60 * f
        Else
            f = przest - 60 * g
            skd = 0
        End If
        badf()
        badg()
        badd()
    End Sub
End Module
