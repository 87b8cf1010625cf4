' Switches the main form's menu items and toolbar images on and off and sets its mouse cursor,
' then does the astronomy behind a chart: nutation, local sidereal time, midheaven, ascendant and
' vertex, plus printing a clock time. czasgw must run before ObliczAscendent, because it fills lc,
' and it calls nutacja and epsylon so that dksi and eps are ready when lc is corrected. The
' procedures share module-level state instead of parameters: x1 and z1 are inputs to astwer and
' wer, which return y1, and results go into x, s and named fields. q converts degrees into the
' radians the Math functions expect, and dividing by q converts back.
Partial Module Proced

    ' Procedures to enable and disable menu items at different times.
    Sub menuHide()
        ' Hides the chart-specific menu entries and the zoom image so that only general commands
        ' remain visible.
        frmAstrolog.mnuKontynuacja.Visible = False
        frmAstrolog.mnuHoroskop.Visible = False
        frmAstrolog.mnuDyspozytorzy.Visible = False
        frmAstrolog.mnuFigury.Visible = False
        frmAstrolog.mnuRektyfikacja.Visible = False
        frmAstrolog.mnuRelokacja.Visible = False
        frmAstrolog.mnuDerywacja.Visible = False
        frmAstrolog.mnuSabianskie.Visible = False
        frmAstrolog.mnuInterpretuj.Visible = False
        frmAstrolog.mnuNowy.Visible = False
        frmAstrolog.mnuMenu.Visible = False
        frmAstrolog.mnuZegAsp.Visible = False
        frmAstrolog.mnuZmianaMiasta.Visible = False
        frmAstrolog.mnuCzas.Visible = False
        frmAstrolog.mnuPowrot.Visible = False
        frmAstrolog.mnuAspekty.Visible = False
        frmAstrolog.mnuZegAsp.Visible = False
        frmAstrolog.mnuZmianaMiasta.Visible = False
        frmAstrolog.imgLupa.Visible = False
    End Sub
    Sub menuNie()
        ' The PDF image is hidden here rather than disabled, while the print image is only
        ' disabled.
        frmAstrolog.imgDruk.Enabled = False
        frmAstrolog.mnuDruk.Enabled = False
        frmAstrolog.imgPDF.Visible = False
        frmAstrolog.mnuKopia.Enabled = False
        frmAstrolog.mnuObraz.Enabled = False
        frmAstrolog.mnuMenu.Enabled = False
        frmAstrolog.mnuDyspozytorzy.Enabled = False
        frmAstrolog.mnuFigury.Enabled = False
        frmAstrolog.mnuNowy.Enabled = False
        frmAstrolog.mnuHoroskop.Enabled = False
        frmAstrolog.mnuSabianskie.Enabled = False
        frmAstrolog.mnuKontynuacja.Enabled = False
        frmAstrolog.mnuAspekty.Enabled = False
        frmAstrolog.mnuPowrot.Enabled = False
        frmAstrolog.mnuZmianaMiasta.Enabled = False
        frmAstrolog.imgLupa.Enabled = False
    End Sub
    Sub menuShow()
        frmAstrolog.menuForm.Visible = True
        frmAstrolog.imgDruk.Visible = True
        frmAstrolog.imgPDF.Visible = True
        frmAstrolog.mnuDruk.Visible = True
        frmAstrolog.mnuKopia.Visible = Not lupka
        frmAstrolog.mnuObraz.Visible = True
        ' VB evaluates And before Or, so the aw test binds only to lw = "f". With lw = "f" and aw
        ' = "6" the item is hidden, but with lw = "f" and aw = "5" it stays visible unless another
        ' condition matches.
        frmAstrolog.mnuNowy.Visible = Not (lw = "z" Or LCase(odkryj) = "elekcja" Or lw = "f" And (aw = "6" Or aw = "7" Or aw = "10") Or horoskop = "zacma" Or horoskop = "fazy" Or horoskop = "biodynamika" Or horoskop = "sfera" Or horoskop = "biorytmy")
        frmAstrolog.mnuMenu.Visible = True
        ' Because And binds tighter than Or, this reads as (radix with empty odkryj) or solariusz
        ' or (zacma with tabele = 0).
        frmAstrolog.imgLupa.Visible = horoskop = "radix" And odkryj = "" Or horoskop = "solariusz" Or horoskop = "zacma" And tabele = 0
    End Sub
    Sub menuTak()
        frmAstrolog.imgDruk.Enabled = True
        frmAstrolog.mnuDruk.Enabled = True
        frmAstrolog.imgPDF.Visible = True
        ' Copy is allowed only while kopia is below 256.
        frmAstrolog.mnuKopia.Enabled = kopia < 256
        frmAstrolog.mnuObraz.Enabled = True
        frmAstrolog.mnuMenu.Enabled = True
        frmAstrolog.mnuHoroskop.Enabled = True
        frmAstrolog.mnuDyspozytorzy.Enabled = True
        frmAstrolog.mnuFigury.Enabled = True
        frmAstrolog.mnuNowy.Enabled = True
        frmAstrolog.mnuSabianskie.Enabled = True
        frmAstrolog.mnuKontynuacja.Enabled = True
        ' The zoom image works only when the window is neither maximised nor minimised.
        frmAstrolog.imgLupa.Enabled = frmAstrolog.WindowState = FormWindowState.Normal
        frmAstrolog.mnuAspekty.Enabled = True
        frmAstrolog.mnuPowrot.Enabled = True
        frmAstrolog.mnuZmianaMiasta.Enabled = True
        ' When orient is true, the width must be at least 1280; otherwise the height must be at
        ' least 1000. A 1366x768 screen with orient true enables the item, while a 900-pixel
        ' height with orient false does not.
        frmAstrolog.mnuZegAsp.Enabled = orient And pixX >= 1280 Or Not orient And pixY >= 1000
    End Sub

    ' Procedure to control appearance of mouse pointer.
    Sub mysz(ByVal param As Byte)
        ' Only 11 (wait) and 0 (default) change the cursor; any other value leaves it as it was.
        If param = 11 Then
            frmAstrolog.Cursor = Cursors.WaitCursor
        ElseIf param = 0 Then
            frmAstrolog.Cursor = Cursors.Default
        End If
    End Sub

    ' Procedure to calculate nutation in longitude and obliquity.
    Sub nutacja()
        ' Nutation arguments.
        Dim d As Double = 297.85036 + 445267.11148 * tn - 0.0019142 * tn ^ 2 + tn ^ 3 / 189474
        ' Each argument is a polynomial in tn, evaluated in degrees and then converted to radians;
        ' tn must already be set by the caller.
        d = d * q
        Dim f, m1 As Double
        Dim m As Double = 357.52772 + 35999.05034 * tn - 0.0001603 * tn ^ 2 - tn ^ 3 / 300000
        m = m * q
        m1 = 134.96298 + 477198.867398 * tn + 0.0086972 * tn ^ 2 + tn ^ 3 / 56250
        m1 = m1 * q
        f = 93.27191 + 483202.017538 * tn - 0.0036825 * tn ^ 2 + tn ^ 3 / 327270
        f = f * q
        Dim om As Double = 125.044555 - 1934.1361849 * tn + 0.0020762 * tn ^ 2 + tn ^ 3 / 467410 - tn ^ 4 / 60616000
        om = om * q

        ' Nutation in longitude.
        dksi = (-171996 - 174.2 * tn) * Math.Sin(om) +
            (-13187 - 1.6 * tn) * Math.Sin(2 * (-d + f + om)) +
            (-2274 - 0.2 * tn) * Math.Sin(2 * (f + om)) +
            (2062 + 0.2 * tn) * Math.Sin(2 * om) +
            (1426 - 3.4 * tn) * Math.Sin(m) +
            (712 + 0.1 * tn) * Math.Sin(m1) +
            (-517 + 1.2 * tn) * Math.Sin(-2 * d + m + 2 * f + 2 * om) +
            (-386 - 0.4 * tn) * Math.Sin(2 * f + om) -
            301 * Math.Sin(m1 + 2 * f + 2 * om) +
            (217 - 0.5 * tn) * Math.Sin(-2 * d - m + 2 * f + 2 * om) -
            158 * Math.Sin(-2 * d + m1) +
            (129 + 0.1 * tn) * Math.Sin(-2 * d + 2 * f + om) +
            123 * Math.Sin(-m1 + 2 * f + 2 * om) +
            63 * Math.Sin(2 * d) +
            (63 + 0.1 * tn) * Math.Sin(m1 + om) -
            59 * Math.Sin(2 * d - m1 + 2 * f + 2 * om) +
            (-58 - 0.1 * tn) * Math.Sin(-m1 + om) -
            51 * Math.Sin(m1 + 2 * f + om) +
            48 * Math.Sin(-2 * d + 2 * m1) +
            46 * Math.Sin(-2 * m1 + 2 * f + om) -
            38 * Math.Sin(2 * (d + f + om)) -
            31 * Math.Sin(2 * (m1 + f + om)) +
            29 * Math.Sin(2 * m1) +
            29 * Math.Sin(-2 * d + m1 + 2 * f + 2 * om) +
            26 * Math.Sin(2 * f)
        ' Only the first term after "dksi -" is subtracted; the remaining terms keep their own
        ' signs.
        dksi = dksi -
            22 * Math.Sin(2 * (-d + f)) +
            21 * Math.Sin(-m1 + 2 * f + om) +
            (17 - 0.1 * tn) * Math.Sin(2 * m) +
            16 * Math.Sin(2 * d - m1 + om) +
            (-16 + 0.1 * tn) * Math.Sin(2 * (-d + m + f + om)) -
            15 * Math.Sin(m + om) -
            13 * Math.Sin(-2 * d + m1 + om) -
            12 * Math.Sin(-m + om) +
            11 * Math.Sin(2 * (m1 - f)) -
            10 * Math.Sin(2 * d - m1 + 2 * f + om) -
            8 * Math.Sin(2 * d + m1 + 2 * f + 2 * om) +
            7 * Math.Sin(m + 2 * f + 2 * om) -
            7 * Math.Sin(-2 * d + m + m1) -
            7 * Math.Sin(-m + 2 * f + 2 * om) -
            7 * Math.Sin(2 * d + 2 * f + om) +
            6 * Math.Sin(2 * d + m1) +
            6 * Math.Sin(2 * (-d + m1 + f + om)) +
            6 * Math.Sin(-2 * d + m1 + 2 * f + om) -
            6 * Math.Sin(2 * d - 2 * m1 + om) -
            6 * Math.Sin(2 * d + om) +
            5 * Math.Sin(-m + m1) -
            5 * Math.Sin(-2 * d + -m + 2 * f + om) -
            5 * Math.Sin(-2 * d + om) -
            5 * Math.Sin(2 * m1 + 2 * f + om) +
            4 * Math.Sin(-2 * d + 2 * m1 + om) +
            4 * Math.Sin(-2 * d + m + 2 * f + om) +
            4 * Math.Sin(m1 - 2 * f) -
            4 * Math.Sin(-d + m1)
        dksi = dksi -
            4 * Math.Sin(-2 * d + m) -
            4 * Math.Sin(d) +
            3 * Math.Sin(m1 + 2 * f) -
            3 * Math.Sin(2 * (-m1 + f + om)) -
            3 * Math.Sin(-d - m + m1) -
            3 * Math.Sin(m + m1) -
            3 * Math.Sin(-m + m1 + 2 * f + 2 * om) -
            3 * Math.Sin(2 * d - m - m1 + 2 * f + 2 * om) -
            3 * Math.Sin(3 * m1 + 2 * f + 2 * om) -
            3 * Math.Sin(2 * d - m + 2 * f + 2 * om)
        ' Scales the sum to arcseconds, which czasgw relies on when it divides by 3600 to get
        ' degrees.
        dksi = dksi / 10000

        ' Nutation in obliquity.
        dee = (92025 + 8.9 * tn) * Math.Cos(om) +
            (5736 - 3.1 * tn) * Math.Cos(2 * (-d + f + om)) +
            (977 - 0.5 * tn) * Math.Cos(2 * (f + om)) +
            (-895 + 0.5 * tn) * Math.Cos(2 * om) +
            (54 - 0.1 * tn) * Math.Cos(m) -
            7 * Math.Cos(m1) +
            (224 - 0.6 * tn) * Math.Cos(-2 * d + m + 2 * f + 2 * om) +
            200 * Math.Cos(2 * f + om) +
            (129 - 0.1 * tn) * Math.Cos(m1 + 2 * f + 2 * om) +
            (-95 + 0.3 * tn) * Math.Cos(-2 * d - m + 2 * f + 2 * om) -
            70 * Math.Cos(-2 * d + 2 * f + om) -
            53 * Math.Cos(-m1 + 2 * f + 2 * om) -
            33 * Math.Cos(m1 + om) +
            26 * Math.Cos(2 * d - m1 + 2 * f + 2 * om) +
            32 * Math.Cos(-m1 + om) +
            27 * Math.Cos(m1 + 2 * f + om) -
            24 * Math.Cos(-2 * m1 + 2 * f + om) +
            16 * Math.Cos(2 * (d + f + om)) +
            13 * Math.Cos(2 * (m1 + f + om)) -
            12 * Math.Cos(-2 * d + m1 + 2 * f + 2 * om) -
            10 * Math.Cos(-m1 + 2 * f + om) -
            8 * Math.Cos(2 * d - m1 + om) +
            7 * Math.Cos(2 * (-d + m + f + om)) +
            9 * Math.Cos(m + om) +
            7 * Math.Cos(-2 * d + m1 + om) +
            6 * Math.Cos(-m + om)
        dee = dee +
            5 * Math.Cos(2 * d - m1 + 2 * f + om) +
            3 * Math.Cos(2 * d + m1 + 2 * f + 2 * om) -
            3 * Math.Cos(m + 2 * f + 2 * om) +
            3 * Math.Cos(-m + 2 * f + 2 * om) +
            3 * Math.Cos(2 * d + 2 * f + om) -
            3 * Math.Cos(2 * (-d + m1 + f + om)) -
            3 * Math.Cos(-2 * d + m1 + 2 * f + om) +
            3 * Math.Cos(2 * d - 2 * m1 + om) +
            3 * Math.Cos(2 * d + om) +
            3 * Math.Cos(-2 * d - m + 2 * f + om) +
            3 * Math.Cos(-2 * d + om) +
            3 * Math.Cos(2 * m1 + 2 * f + om)
        ' Leaves dee in arcseconds.
        dee = dee / 10000
    End Sub

    ' Procedure to calculate local time.
    Sub oblczas(ByVal graph As Graphics)
        ' Wraps the minute count into 0..1439; Int floors, so z1 = -30 becomes 1410.
        z1 = z1 - 1440 * Int(z1 / 1440)
        g = Int(z1 / 60)
        ' g is whole hours and f is minutes rounded to the nearest whole; for z1 = 1410 this gives
        ' g = 23 and f = 30.
        f = Int(z1 - 60 * g + 0.5)
        badf()
        badg()
        badd()
        ' ng holds two characters per value, and Mid is 1-based, so value n starts at position
        ' 2n+1; g = 23 reads characters 47 and 48.
        hprint(Mid(ng, 2 * g + 1, 2) + ":" + Mid(ng, 2 * f + 1, 2), graph)
    End Sub

    ' Procedure to calculate ascendant and medium coeli
    ' and analyze latitude changes.
    Sub ObliczAscendent()
        Dim e, l As Double

        ' Analyze too big latitudes for a chart.
        If Math.Abs(bm) > 90 - ekl Then
            ' The warning is suppressed in "v" mode and for the two equal-house systems.
            If lw <> "v" And sd <> "Równe od Asc" And sd <> "Równe od MC" Then
                MsgBox("Dla szerokości podbiegunowych horoskop wykreślany jest bez domów",
                    MsgBoxStyle.Exclamation, "Szerokość geograficzna powyżej koła podbiegunowego")
            End If
            If sd <> "Równe od Asc" And sd <> "Równe od MC" Then
                ' Exiting here leaves the angles uncomputed; only the equal-house systems go on to
                ' calculate them at polar latitudes.
                sd = "Bez domów" : bezdom = "t" : Exit Sub
            End If
        ElseIf Math.Abs(bm) <= 90 - ekl And lw = "v" And sd = "Bez domów" Then
            sd = sysd
            If sd = "Równe od Asc" Then
                bezdom = "a"
            ElseIf sd = "Równe od MC" Then
                bezdom = "m"
            Else
                bezdom = "n"
            End If
        End If

        ' Calculate medium coeli.
        x1 = lc
        ' astwer reads x1 and returns the midheaven in y1.
        astwer()
        medc = y1
        x(10) = y1

        ' Calculate ascendant.
        z1 = Math.Tan(bm * q) * Math.Tan(eps) + Math.Sin(lc * q)
        ' A zero denominator would divide by zero, so the angle is taken directly as +90 or -90
        ' from the sign of the numerator.
        If z1 <> 0 Then
            x1 = Math.Atan(-Math.Cos(lc * q) / z1) / q
        Else
            x1 = 90 * Math.Sign(-Math.Cos(lc * q))
        End If
        ' wer receives the raw arctangent in x1 and the midheaven in z1, and leaves its result in
        ' y1.
        z1 = x(10)
        wer()
        ascendent = y1
        x(1) = y1

        ' Adjust angles for ayanamsa.
        If lw = "r" And aw = "l" Then
            s(13) = x(1)
            s(14) = x(10)
            If ved Then
                s(13) = s(13) - aya
                s(13) = s(13) - 360 * Int(s(13) / 360)
                s(14) = s(14) - aya
                s(14) = s(14) - 360 * Int(s(14) / 360)
            End If
        End If

        ' Calculate vertex.
        l = lc + 180 - 360 * Int((lc + 180) / 360)
        e = 90 - bm
        z1 = Math.Tan(e * q) * Math.Tan(eps) + Math.Sin(l * q)
        ' e is then reused to hold a quadrant-corrected arctangent, which becomes the reference
        ' passed to wer. For l = 200, Int(l/90) = 2 adds 180; for l = 300, it adds 360.
        e = Math.Atan(Math.Tan(l * q) / Math.Cos(eps)) / q
        If Int(l / 90) = 1 Or Int(l / 90) = 2 Then e = e + 180
        If Int(l / 90) = 3 Then e = e + 360
        ' This applies the same zero-denominator guard as for the ascendant.
        If z1 <> 0 Then
            x1 = Math.Atan(-Math.Cos(l * q) / z1) / q
        Else
            x1 = 90 * Math.Sign(-Math.Cos(l * q))
        End If
        z1 = e
        wer()
        vx = y1
        s(19) = vx
    End Sub

    ' Procedure to calculate local sidereal time lc (degrees) and lg (hours) for the cusps of houses.
    Sub czasgw()
        datajul()

        ' Julian centuries since J2000.
        t0 = (jd - 2451545) / 36525
        gdwa()
        uni()
        nutacja()
        epsylon()

        ' Calculate local sidereal time.
        lc = 100.46061837 + 36000.770053608 * t0 + 0.000387933 * t0 ^ 2 - t0 ^ 3 / 38710000
        ' Adds the nutation in longitude projected by cos(eps), converted from arcseconds to
        ' degrees.
        lc = lc + dksi * Math.Cos(eps) / 3600
        ' g2 is multiplied by 15 to turn hours into degrees before adding it, together with lm.
        lc = lc + lm + 15 * g2
        ' Wraps lc into 0..360, so 375 becomes 15 and lg then equals 1 hour.
        lc = lc - 360 * Int(lc / 360)
        lg = lc / 15
        ' When sc is "m", rownanieCzasu(1) runs after lc and lg are set.
        If sc = "m" Then rownanieCzasu(1)
    End Sub
End Module
