' Turns the results of wwp into apparent right ascension and declination, picks one of two
' opposite longitudes relative to a reference, and computes the longitude of the Moon's node.
' WczytWspPlanet calls wwp twice, the second time with v1 set back by 0.0057755183*delta days,
' then sets tn in Julian centuries and runs nutacja and epsylon so that dksi and eps are current.
' Index 11 takes its own route: it precesses ecliptic coordinates, then equatorial ones through
' precMeeus, before applying aberration, FK5 and nutation corrections. All data moves through
' shared module variables.
Partial Module Proced

    Public Sub WczytWspPlanet(ByVal ipoz As Byte)
        Dim a, b, c, d, e, f, g, h, i, kab, m, p, w, rekr, ygrekr As Double
        Dim h1, s1 As Short

        elp = 0
        v1 = jd - 2451545 - fal * (h1 + j + s1)
        Call wwp(ipoz)
        elp = 1
        ' tau is taken from delta as it stands after the first wwp call, and the second call runs
        ' at the date moved back by tau.
        tau = 0.0057755183 * delta
        v1 = jd - 2451545 - tau
        Call wwp(ipoz)
        ' Recomputed after the second pass, so tau and tn follow the delta of the corrected
        ' position.
        tau = 0.0057755183 * delta
        v1 = jd - 2451545 - tau
        tn = v1 / 36525.0#
        Call nutacja()
        Call epsylon()
        If ipoz <> 11 Then
            z(ipoz) = lpl / q
            z(ipoz) = z(ipoz) - 360 * Int(z(ipoz) / 360)
            qa(ipoz) = bpl / q
            R(ipoz) = rpl
            ' Heliocentric mode leaves early, with rek and ygrek for this index untouched.
            If helio = True Then
                s(ipoz) = z(ipoz)
                Exit Sub
            End If
            ' In arithmetic a VB True is -1, so subtracting pi*(x1 < 0) adds pi. For example, x1 =
            ' -1 and y1 = 1 give -pi/4 + pi = 3pi/4.
            lambda = Math.Atan(y1 / x1) - pi * (x1 < 0)
            lambda = lambda - pi2 * (lambda < 0)
            beta = Math.Atan(z1 / Math.Sqrt(x1 * x1 + y1 * y1))
            ' e and f are the eccentricity and perihelion longitude of Earth's orbit. With kab in
            ' arcseconds they give the aberration shifts g and d, which /3600*q converts from
            ' arcseconds.
            e = 0.016708617 - 0.000042037 * tn - 0.0000001236 * tn ^ 2 + 0.00000000004 * tn ^ 3
            f = 102.937348 + 1.7195269 * tn + 0.00045962 * tn ^ 2 + 0.000000499 * tn ^ 3
            kab = 20.49552
            p = lzet + pi
            g = -kab * Math.Cos(p - lambda) + e * kab * Math.Cos(f * q - lambda)
            g = g / Math.Cos(beta) / 3600 * q
            d = -kab * Math.Sin(beta) * (Math.Sin(p - lambda) - e * Math.Sin(f * q - lambda))
            d = d / 3600 * q
            lambda = lambda + g
            beta = beta + d
            ' FK5 correction terms in arcseconds, driven by the polynomial m and by bpl.
            m = z(ipoz) - 1.397 * tn - 0.00031 * tn ^ 2
            g = -0.09033 + 0.03916 * (Math.Cos(m * q) + Math.Sin(m * q)) * Math.Tan(bpl)
            d = 0.03916 * (Math.Cos(m * q) - Math.Sin(m * q))
            g = g / 3600 * q : d = d / 3600 * q
            lambda = lambda + g : beta = beta + d
            lambda = lambda + dksi / 3600 * q
            s(ipoz) = lambda / q
            s(ipoz) = s(ipoz) - 360 * Int(s(ipoz) / 360)
            va(ipoz) = beta / q
            rekr = Math.Atan((Math.Sin(lambda) * Math.Cos(eps) - Math.Tan(beta) * Math.Sin(eps)) / Math.Cos(lambda))
            rekr = rekr - pi * (Math.Cos(lambda) < 0)
            rekr = rekr - pi2 * (rekr < 0)
            ygrekr = Math.Sin(beta) * Math.Cos(eps) + Math.Cos(beta) * Math.Sin(eps) * Math.Sin(lambda)
        ElseIf ipoz = 11 Then
            ' tau is reused here as tn.
            tau = tn
            ' i, h and p precess the ecliptic. The formulas below rotate lpl and bpl onto the
            ' ecliptic of date, and adding 180 when b < 0 fixes the quadrant of Atan.
            i = 47.0029 * tau - 0.03302 * tau ^ 2 + 0.00006 * tau ^ 3
            i = i / 3600 * q : h = (174.876384 - 869.8089 * tau / 3600 + 0.03536 * tau ^ 2 / 3600) * q
            p = 5029.0966 * tau + 1.11113 * tau ^ 2 - 0.000006 * tau ^ 3
            p = p / 3600 * q
            a = Math.Cos(i) * Math.Cos(bpl) * Math.Sin(h - lpl) - Math.Sin(i) * Math.Sin(bpl)
            b = Math.Cos(bpl) * Math.Cos(h - lpl)
            c = Math.Cos(i) * Math.Sin(bpl) + Math.Sin(i) * Math.Cos(bpl) * Math.Sin(h - lpl)
            z(11) = h + p - Math.Atan(a / b)
            z(11) = z(11) / q
            z(11) = z(11) - 180 * (b < 0)
            z(11) = z(11) - 360 * Int(z(11) / 360)
            ' Atan(c/Sqrt(1-c*c)) is the arcsine of c.
            qa(11) = Math.Atan(c / Math.Sqrt(1 - c * c))
            qa(11) = qa(11) / q
            R(11) = rpl
            If helio = True Then s(11) = z(11) : Exit Sub
            ' The geocentric right ascension and declination come from x1, y1, z1 and delta, then
            ' are rotated with the tau1..tau3 angles left by precMeeus.
            rekr = Math.Atan(y1 / x1)
            rekr = rekr - pi * (x1 < 0)
            rekr = rekr - pi2 * (rekr < 0)
            w = z1 / delta
            ygrekr = Math.Atan(w / Math.Sqrt(1 - w ^ 2))
            precMeeus()
            a = Math.Cos(ygrekr) * Math.Sin(rekr + tau1 * q)
            b = Math.Cos(tau3 * q) * Math.Cos(ygrekr) * Math.Cos(rekr + tau1 * q) - Math.Sin(tau3 * q) * Math.Sin(ygrekr)
            c = Math.Sin(tau3 * q) * Math.Cos(ygrekr) * Math.Cos(rekr + tau1 * q) + Math.Cos(tau3 * q) * Math.Sin(ygrekr)
            rekr = Math.Atan(a / b) + tau2 * q
            rekr = rekr - pi * (b < 0)
            ' These rek(11) and ygrek(11) values are overwritten at the end of the method.
            rek(11) = rekr / q
            rek(11) = rek(11) - 360 * Int(rek(11) / 360)
            ygrekr = Math.Atan(c / Math.Sqrt(1 - c ^ 2))
            ygrek(11) = ygrekr / q
            ' Exactly 90 or 270 would make Tan and the division by Cos blow up, so the longitude
            ' takes the right ascension directly.
            If rekr / q = 90 Or rekr / q = 270 Then
                s(11) = rekr / q
            Else
                s(11) = Math.Tan(rekr) * Math.Cos(eps) + Math.Tan(ygrekr) * Math.Sin(eps) / Math.Cos(rekr)
                s(11) = Math.Atan(s(11)) / q
                ' An Int of 1 or 2 means 90 <= rek(11) < 270, and then 180 is added. For example,
                ' a raw -60 becomes 120.
                s(11) = s(11) - 180 * (Int(rek(11) / 90) = 1 Or Int(rek(11) / 90) = 2)
            End If
            s(11) = s(11) - 360 * Int(s(11) / 360)
            ' This is the ecliptic latitude, found as an arcsine.
            va(11) = Math.Sin(ygrekr) * Math.Cos(eps) - Math.Cos(ygrekr) * Math.Sin(eps) * Math.Sin(rekr)
            va(11) = Math.Atan(va(11) / Math.Sqrt(1 - va(11) * va(11))) / q
            e = 0.016708617 - 0.000042037 * tn - 0.0000001236 * tn ^ 2 + 0.00000000004 * tn ^ 3
            f = 102.937348 + 1.7195269 * tn + 0.00045962 * tn ^ 2 + 0.000000499 * tn ^ 3
            p = lzet + pi
            kab = 20.49552
            g = -kab * Math.Cos(p - s(11) * q) + e * kab * Math.Cos(f * q - s(11) * q)
            g = g / Math.Cos(va(11) * q) / 3600 * q
            d = -kab * Math.Sin(va(11) * q) * (Math.Sin(p - s(11) * q) - e * Math.Sin(f * q - s(11) * q))
            d = d / 3600 * q
            ' Dividing by q turns the corrections back into the degree units of s(11) and va(11).
            s(11) = s(11) + g / q : va(11) = va(11) + d / q
            m = z(11) - 1.397 * tn - 0.00031 * tn ^ 2
            g = -0.09033 + 0.03916 * (Math.Cos(m * q) + Math.Sin(m * q)) * Math.Tan(bpl)
            d = 0.03916 * (Math.Cos(m * q) - Math.Sin(m * q))
            g = g / 3600 * q : d = d / 3600 * q
            s(11) = s(11) + g / q : va(11) = va(11) + d / q
            s(11) = s(11) + dksi / 3600 'nutacja w dlugosci
            s(11) = s(11) - 360 * Int(s(11) / 360)
            rekr = Math.Atan((Math.Sin(s(11) * q) * Math.Cos(eps) - Math.Tan(va(11) * q) * Math.Sin(eps)) / Math.Cos(s(11) * q))
            rekr = rekr - pi * (Math.Cos(s(11) * q) < 0)
            rekr = rekr - pi2 * (rekr < 0)
            ygrekr = Math.Sin(va(11) * q) * Math.Cos(eps) + Math.Cos(va(11) * q) * Math.Sin(eps) * Math.Sin(s(11) * q)
        End If
        ' Shared by both branches: this turns the sine of the declination into an angle.
        ygrekr = Math.Atan(ygrekr / Math.Sqrt(1 - ygrekr * ygrekr))
        rek(ipoz) = rekr / q
        ygrek(ipoz) = ygrekr / q
    End Sub

    Public Sub wer()
        ' Of x1 and the point opposite it, keeps the one reached first going forward from z1. For
        ' example, x1 = 10 and z1 = 100 give y1 = 190 and x1 = 370, so x1 becomes 190.
        x1 = x1 - 360 * Int(x1 / 360)
        y1 = x1 + 180 - 360 * Int((x1 + 180) / 360)
        If x1 < z1 Then x1 = x1 + 360
        If y1 < z1 Then y1 = y1 + 360
        If y1 < x1 Then x1 = y1
        x1 = x1 - 360 * Int(x1 / 360)
        astwer()
    End Sub

    Public Sub wezel()
        ' Mean longitude of the Moon's ascending node, reduced into [0, 360).
        omd = 125.0445479 - 1934.1362891 * tn + 0.0020754 * tn ^ 2 + tn ^ 3 / 467441 - tn ^ 4 / 60616000
        omd = omd - 360 * Int(omd / 360)
        ' When the flag is 1, the periodic terms from the mean elongation, the Sun's and Moon's
        ' mean anomalies and the argument of latitude turn the mean node into the true node.
        If iDruk(15) = 1 Then
            Dim x, y, z, w As Double
            x = 297.8501921 + 445267.1114034 * tn - 0.0018819 * tn ^ 2 + tn ^ 3 / 545868 - tn ^ 4 / 113065000
            x = x - 360 * Int(x / 360)
            z = 357.5291092 + 35999.0502909 * tn - 0.0001535 * tn ^ 2 + tn ^ 3 / 24490000
            z = z - 360 * Int(z / 360)
            w = 134.9633964 + 477198.8675055 * tn + 0.0087414 * tn ^ 2 + tn ^ 3 / 69699 - tn ^ 4 / 14712000
            w = w - 360 * Int(w / 360)
            y = 93.272095 + 483202.0175233 * tn - 0.0036539 * tn ^ 2 - tn ^ 3 / 3526000 + tn ^ 4 / 863310000
            y = y - 360 * Int(y / 360)
            omdp = omd - 1.4979 * Math.Sin(2 * (x - y) * q) - 0.15 * Math.Sin(z * q) - 0.1226 * Math.Sin(2 * x * q) + 0.1176 * Math.Sin(2 * y * q) - 0.0801 * Math.Sin(2 * (w - y) * q)
            omd = omdp - 360 * Int(omdp / 360)
        End If
    End Sub

End Module
