Partial Module Proced

    '****************************************
    '*****   czas i kalendarz            ****
    '****************************************

    ' Dzień juliański na 0h daty y, m, d (kalendarz juliański do 4.10.1582, potem gregoriański).
    ' Godzinę dodaje gdwa, więc jd trzyma tu samą datę: 1.1.2000 daje 2451544.5.
    Public Sub datajul()
        Dim rr, mm, popr As Integer

        rr = y : mm = m
        ' Styczeń i luty liczą się jako miesiące 13 i 14 roku poprzedniego.
        If mm < 3 Then rr = rr - 1 : mm = mm + 12
        If y > 1582 Or (y = 1582 And m > 10) Or (y = 1582 And m = 10 And d > 14) Then
            popr = 2 - Int(rr / 100) + Int(Int(rr / 100) / 4)
        Else
            popr = 0
        End If
        jd = Int(365.25 * (rr + 4716)) + Int(30.6001 * (mm + 1)) + d + popr - 1524.5
    End Sub

    ' Data i czas z dnia juliańskiego: par = 0 bierze jde, inne par biorą jd, od którego przy unic = 1
    ' odejmuje się dte (czas uniwersalny). Czas zaokrąglony do minuty (do sekundy przy liczSekundy).
    ' par = 5 przelicza wynik z czasu uniwersalnego na czas strefowy miejsca.
    Public Sub datakal(ByVal par As Byte)
        Dim dj, z, ul, alfa, za, zb, zc, zd, ze, czs As Double

        If par = 0 Then dj = jde Else dj = jd
        If par > 0 And unic = 1 Then dj = dj - dte
        z = Int(dj + 0.5)
        ul = dj + 0.5 - z
        If z < 2299161 Then
            za = z
        Else
            alfa = Int((z - 1867216.25) / 36524.25)
            za = z + 1 + alfa - Int(alfa / 4)
        End If
        zb = za + 1524
        zc = Int((zb - 122.1) / 365.25)
        zd = Int(365.25 * zc)
        ze = Int((zb - zd) / 30.6001)
        d = zb - zd - Int(30.6001 * ze)
        If ze < 14 Then m = ze - 1 Else m = ze - 13
        If m > 2 Then y = zc - 4716 Else y = zc - 4715

        If liczSekundy Then
            czs = Int(86400 * ul + 0.5)
            g = Int(czs / 3600)
            f = Int((czs - 3600 * g) / 60)
            skd = czs - 3600 * g - 60 * f
        Else
            czs = Int(1440 * ul + 0.5)
            g = Int(czs / 60)
            f = czs - 60 * g
            skd = 0
        End If
        ' 24:00 po zaokrągleniu przechodzi na następny dzień.
        badg()
        badd()

        If par = 5 Then
            sc = "0" : zmiana = "u"
            SprawdzStrefe(2)
        End If
    End Sub

    ' Delta T = TDT - UT (dte w dniach) dla chwili jd, wielomiany Espenaka i Meeusa.
    Public Sub dete()
        Dim lata, u, dts As Double

        lata = 2000 + (jd - 2451545) / 365.25
        If lata < -500 Then
            u = (lata - 1820) / 100
            dts = -20 + 32 * u ^ 2
        ElseIf lata < 500 Then
            u = lata / 100
            dts = 10583.6 - 1014.41 * u + 33.78311 * u ^ 2 - 5.952053 * u ^ 3 - 0.1798452 * u ^ 4 + 0.022174192 * u ^ 5 + 0.0090316521 * u ^ 6
        ElseIf lata < 1600 Then
            u = (lata - 1000) / 100
            dts = 1574.2 - 556.01 * u + 71.23472 * u ^ 2 + 0.319781 * u ^ 3 - 0.8503463 * u ^ 4 - 0.005050998 * u ^ 5 + 0.0083572073 * u ^ 6
        ElseIf lata < 1700 Then
            u = lata - 1600
            dts = 120 - 0.9808 * u - 0.01532 * u ^ 2 + u ^ 3 / 7129
        ElseIf lata < 1800 Then
            u = lata - 1700
            dts = 8.83 + 0.1603 * u - 0.0059285 * u ^ 2 + 0.00013336 * u ^ 3 - u ^ 4 / 1174000
        ElseIf lata < 1860 Then
            u = lata - 1800
            dts = 13.72 - 0.332447 * u + 0.0068612 * u ^ 2 + 0.0041116 * u ^ 3 - 0.00037436 * u ^ 4 + 0.0000121272 * u ^ 5 - 0.0000001699 * u ^ 6 + 0.000000000875 * u ^ 7
        ElseIf lata < 1900 Then
            u = lata - 1860
            dts = 7.62 + 0.5737 * u - 0.251754 * u ^ 2 + 0.01680668 * u ^ 3 - 0.0004473624 * u ^ 4 + u ^ 5 / 233174
        ElseIf lata < 1920 Then
            u = lata - 1900
            dts = -2.79 + 1.494119 * u - 0.0598939 * u ^ 2 + 0.0061966 * u ^ 3 - 0.000197 * u ^ 4
        ElseIf lata < 1941 Then
            u = lata - 1920
            dts = 21.2 + 0.84493 * u - 0.0761 * u ^ 2 + 0.0020936 * u ^ 3
        ElseIf lata < 1961 Then
            u = lata - 1950
            dts = 29.07 + 0.407 * u - u ^ 2 / 233 + u ^ 3 / 2547
        ElseIf lata < 1986 Then
            u = lata - 1975
            dts = 45.45 + 1.067 * u - u ^ 2 / 260 - u ^ 3 / 718
        ElseIf lata < 2005 Then
            u = lata - 2000
            dts = 63.86 + 0.3345 * u - 0.060374 * u ^ 2 + 0.0017275 * u ^ 3 + 0.000651814 * u ^ 4 + 0.00002373599 * u ^ 5
        ElseIf lata < 2050 Then
            u = lata - 2000
            dts = 62.92 + 0.32217 * u + 0.005589 * u ^ 2
        ElseIf lata < 2150 Then
            u = (lata - 1820) / 100
            dts = -20 + 32 * u ^ 2 - 0.5628 * (2150 - lata)
        Else
            u = (lata - 1820) / 100
            dts = -20 + 32 * u ^ 2
        End If
        dte = dts / 86400
    End Sub

    ' Prawdziwe nachylenie ekliptyki dla tn: średnie (Meeus 22.2) plus nutacja dee z nutacja().
    ' ekl w stopniach, eps w radianach.
    Public Sub epsylon()
        ekl = (84381.448 - 46.815 * tn - 0.00059 * tn ^ 2 + 0.001813 * tn ^ 3 + dee) / 3600
        eps = ekl * q
    End Sub

    ' Kąty precesji od J2000.0 do chwili tau (stulecia juliańskie), w stopniach:
    ' tau1 = zeta, tau2 = z, tau3 = theta.
    Public Sub precMeeus()
        tau1 = (2306.2181 * tau + 0.30188 * tau ^ 2 + 0.017998 * tau ^ 3) / 3600
        tau2 = (2306.2181 * tau + 1.09468 * tau ^ 2 + 0.018203 * tau ^ 3) / 3600
        tau3 = (2004.3109 * tau - 0.42665 * tau ^ 2 - 0.041833 * tau ^ 3) / 3600
    End Sub

    ' Przeniesienie nadmiaru lub niedomiaru minut f na godziny g.
    Public Sub badf()
        g = g + Int(f / 60)
        f = f - 60 * Int(f / 60)
    End Sub

    ' Przeniesienie nadmiaru lub niedomiaru godzin g na dni d.
    Public Sub badg()
        d = d + Int(g / 24)
        g = g - 24 * Int(g / 24)
    End Sub

    ' Przeniesienie nadmiaru lub niedomiaru dni d na miesiące i lata.
    Public Sub badd()
        badm()
        Do While d < 1
            m = m - 1 : badm()
            d = d + dniMiesiaca()
        Loop
        Do While d > dniMiesiaca()
            d = d - dniMiesiaca()
            m = m + 1 : badm()
        Loop
    End Sub

    ' Przeniesienie nadmiaru lub niedomiaru miesięcy m na lata y.
    Public Sub badm()
        y = y + Int((m - 1) / 12)
        m = m - 12 * Int((m - 1) / 12)
    End Sub

    ' Liczba dni miesiąca m roku y; do 1582 luty przestępny co 4 lata (kalendarz juliański).
    Private Function dniMiesiaca() As Integer
        dniMiesiaca = Val(Mid("312831303130313130313031", 2 * m - 1, 2))
        If m = 2 And y Mod 4 = 0 And (y <= 1582 Or y Mod 100 <> 0 Or y Mod 400 = 0) Then dniMiesiaca = 29
    End Function

    ' Bieżąca data (dzienbiez, dzienbiezPDF) i data z czasem (databiez, databiezPDF) z y, m, d, g, f, skd.
    Public Sub datybiez()
        dzienbiez = dataDnia()
        dzienbiezPDF = dzienbiez
        databiezPDF = dzienbiez & " " & Mid(ng, 2 * g + 1, 2) & "." & Mid(ng, 2 * f + 1, 2)
        datybiezInfo()
    End Sub

    ' Sama data z czasem (databiez) do menu, bez zmiany pozostałych napisów datybiez.
    Public Sub datybiezInfo()
        databiez = dataDnia() & "  " & Mid(ng, 2 * g + 1, 2) & ":" & Mid(ng, 2 * f + 1, 2)
        If liczSekundy Then databiez = databiez & ":" & Mid(ng, 2 * skd + 1, 2)
    End Sub

    ' Data d.m.y; lata przed naszą erą (y <= 0) jako 1 - y "p.n.e.".
    Private Function dataDnia() As String
        dataDnia = Trim(Mid(nd, 2 * d + 1, 2)) & "." & Mid(ng, 2 * m + 1, 2) & "."
        If y > 0 Then
            dataDnia = dataDnia & Trim(Str(y))
        Else
            dataDnia = dataDnia & Trim(Str(Math.Abs(y - 1))) & " p.n.e."
        End If
    End Function

    ' Opis zapisany w dataplik, do wyraz: dla zaćmień rodzaj zaćmienia (kod lk jak w zac(4, ...)).
    Public Sub OkreślDataplik()
        If nieradix = "Zaćmienie Słońca" Then
            wyraz = Choose(Val(dataplik) + 1, "częściowe", "obrączkowe", "całkowite")
        ElseIf nieradix = "Zaćmienie Księżyca" Then
            wyraz = Choose(Val(dataplik), "półcieniowe", "częściowe", "całkowite")
        Else
            wyraz = Trim(dataplik)
        End If
    End Sub

    ' Numer bieżącego spisu osób (spistemat(0)) wśród spistemat(1 .. spistem), do bazka,
    ' z którym bazaWczyt(1) porównuje spis wczytany w cboOsoby.
    Public Sub OkreślZmianę()
        Dim lo As Short

        bazka = 0
        For lo = 1 To spistem
            If spistemat(lo) = spistemat(0) Then bazka = lo : Exit For
        Next
    End Sub

End Module
