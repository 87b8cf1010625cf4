Partial Module Proced

    Public Sub wspolrzgeogr()
        ' Entries in ng and nd are two characters wide, so value n is read at position 2*n+1.
        ' Degree values of 100 or more are written out as their own digits instead of being looked
        ' up.
        If Math.Abs(l1m) < 100 Then
            ad = Mid(ng, 2 * l1m + 1, 2)
        Else
            ad = Trim(l1m.ToString())
        End If
        bd = Mid(ng, 2 * l2m + 1, 2)
        ae = Mid(nd, 2 * b1m + 1, 2)
        be = Mid(ng, 2 * b2m + 1, 2)
        ' Degrees plus minutes/60 gives decimal degrees, e.g. l1m=21, l2m=30 gives 21.5, which
        ' becomes -21.5 when dg is "W".
        lm = l1m + l2m / 60.0#
        If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60.0#
        If sg = "S" Then bm = -bm
    End Sub
    Public Sub wstawLogo(ByVal graph As Drawing.Graphics)
        ' Cursor and font settings are saved here and restored at the end, so the caller's text
        ' position and font survive the logo drawing.
        Dim wrg As Single = wiersz
        Dim klm As Single = kolumna
        Dim fSze As Single = fontSize
        Dim fNme As String = fontName

        If okresowe = "t" And grafik = False Then poziomLogo = 0.0#

        hObraz(Application.StartupPath + "\Astrolog.ico", wrg - 1.0! + poziomLogo, klm - 5.0!, 0.1!, graph)
        Dim Skla As Double
        ' The colon statement belongs to the Else branch, so skalaF is reset to 1 only when lupka
        ' is off.
        If lupka Then Skla = skalaX Else Skla = 1.0# : skalaF = 1.0!
        If lupka Then
            hName("Arial")

            ' This shifts every letter row below by -skalaF. It is cleared again at the end of the
            ' sub.
            poziomLogo = -skalaF
        Else
            hName("Arial Narrow")
        End If
        hItalic(True)
        hSize(5.0!)
        ' Row offsets climb from 1.8 to 2.5 and fall back to 1.8 while the column steps right, so
        ' the letters sit on an arc whose height scales with Skla.
        hlocate(wrg + poziomLogo + 1.8 * Skla, klm - 5.7)
        hprint("A", graph)

        hlocate(wrg + poziomLogo + 2.05 * Skla, klm - 5.2)
        hprint("S", graph)

        hlocate(wrg + poziomLogo + 2.25 * Skla, klm - 4.65)
        hprint("t", graph)

        hlocate(wrg + poziomLogo + 2.35 * Skla, klm - 4.35)
        hprint("r", graph)

        hlocate(wrg + poziomLogo + 2.45 * Skla, klm - 4.0)
        hprint("o", graph)

        hlocate(wrg + poziomLogo + 2.5 * Skla, klm - 3.5)
        hprint("l", graph)

        hlocate(wrg + poziomLogo + 2.45 * Skla, klm - 3.25)
        hprint("o", graph)

        hlocate(wrg + poziomLogo + 2.25 * Skla, klm - 2.75)
        hprint("g", graph)

        hlocate(wrg + poziomLogo + 2.05 * Skla, klm - 2.25)
        hprint("4", graph)

        hlocate(wrg + poziomLogo + 1.95 * Skla, klm - 1.75)
        hprint(".", graph)

        hlocate(wrg + poziomLogo + 1.8 * Skla, klm - 1.6)
        hprint("2", graph)
        hItalic(False)
        ' The size is divided by skalaF when restoring the saved font size.
        hSize(fSze / skalaF)
        hName(fNme)
        hlocate(wrg, klm)
        poziomLogo = 0.0#
    End Sub
    Public Sub wwp(ByVal ipoz As Byte)
        Dim fi, a, b, c, d, e, tet, v, w, r, s, u, alfa, cosEps, st, ct As Double
        Dim i As Integer, j() As Double
        ReDim j(5)

        tm = v1 / 365250.0#
        ' When elp is 1 and ipoz is 11, the series is skipped and p keeps the values from an
        ' earlier call.
        If Not (elp = 1 And ipoz = 11) Then
            ' A True comparison is -1 in VB. So ipoz=1 starts r at 129 and s at 2, and every other
            ' body starts at 0 and 1.
            r = -129 * (ipoz = 1)
            For s = 1 - (ipoz = 1) To 3
                i = 0
                Do
                    j(i) = 0.0#
                    ' The table row is ipoz less one when ipoz>1 and less two when ipoz>5: ipoz 3
                    ' gives 2, and ipoz 6 gives 4.
                    w = petleplanet(ipoz + (ipoz > 1) + (ipoz > 5), s, i)
                    For c = 1 To w
                        ' r is never reset between powers or coordinates, so terms are read from
                        ' the row in one continuous run.
                        r = r + 1
                        fi = tabplan1(ipoz + (ipoz > 1) + (ipoz > 5), r)
                        a = tabplan2(ipoz + (ipoz > 1) + (ipoz > 5), r)
                        b = tabplan3(ipoz + (ipoz > 1) + (ipoz > 5), r)

                        j(i) = j(i) + fi * Math.Cos(a + b * tm)
                    Next
                    i = i + 1
                Loop While i <= 5
                ' Each coordinate is a polynomial in tm whose coefficient for power i is the
                ' cosine sum j(i), plus fal, divided by 1e8.
                p(s) = (j(0) + j(1) * tm + fal + j(2) * tm ^ 2 + j(3) * tm ^ 3 + j(4) * tm ^ 4 + j(5) * tm ^ 5) / 100000000.0#
            Next
        End If
        If ipoz = 1 Then
            ' The longitude is wrapped into [0, pi2). Since (fal<>0) is -1 when true, sek is added
            ' whenever fal is nonzero.
            lzet = p(1) - pi2 * Int(p(1) / pi2) - (fal <> 0) * sek
            lzet1 = lzet
            bzet = p(2)
            rzet = p(3)
        ElseIf ipoz < 11 Then
            lpl = p(1) - pi2 * Int(p(1) / pi2)
            bpl = p(2)
            rpl = p(3)
            ' This is the planet's vector minus the one stored by the ipoz=1 call, so wwp(1) must
            ' run first.
            x1 = rpl * Math.Cos(bpl) * Math.Cos(lpl) - rzet * Math.Cos(bzet) * Math.Cos(lzet)
            y1 = rpl * Math.Cos(bpl) * Math.Sin(lpl) - rzet * Math.Cos(bzet) * Math.Sin(lzet)
            z1 = rpl * Math.Sin(bpl) - rzet * Math.Sin(bzet)
        ElseIf ipoz = 11 Then
            u = v1 / 36525.0#
            v = 34.35 + 3034.9057 * u
            a = 50.08 + 1222.1138 * u
            b = 238.96 + 144.96 * u
            i = 0
            Do
                j(i) = 0.0#
                s = 1
                Do
                    fi = tabplut1(43 * i + s)
                    d = tabplut2(43 * i + s)
                    e = tabplut3(43 * i + s)
                    tet = tabplut4(43 * i + s)
                    r = tabplut5(43 * i + s)
                    ' Each term's argument combines the three angles v, a and b, which grow
                    ' linearly with u, and is multiplied by q.
                    c = (fi * v + d * a + e * b) * q
                    j(i) = j(i) + tet * Math.Sin(c) + r * Math.Cos(c)
                    s = s + 1
                Loop While s <= 43
                i = i + 1
            Loop While i <= 2
            lpl = 238.956785 + 144.96 * u + j(0) / 1000000.0#
            lpl = lpl - 360.0# * Int(lpl / 360.0#)
            lpl = lpl * q
            bpl = -3.908202 + j(1) / 1000000.0#
            bpl = bpl * q
            rpl = 40.7247248 + j(2) / 10000000.0#
            ' alfa squared plus cosEps squared is about 1. They are the sine and cosine of one
            ' rotation about the x axis, applied to form st and tet.
            alfa = 0.397777156
            cosEps = 0.917482062
            ct = rpl * Math.Cos(lpl) * Math.Cos(bpl)
            st = rpl * (Math.Sin(lpl) * Math.Cos(bpl) * cosEps - Math.Sin(bpl) * alfa)
            tet = rpl * (Math.Sin(lpl) * Math.Cos(bpl) * alfa + Math.Sin(bpl) * cosEps)
            If elp = 0 Then
                lzet = p(1) - pi2 * Int(p(1) / pi2)
                lzet = lzet - 360.0# * Int(lzet / 360.0#)
                bzet = p(2)
                rzet = p(3)
                ' Adding pi and negating the latitude reverses the direction of the vector. The
                ' matrix below then rotates it into x0, y0, z0.
                fi = lzet + pi
                beta = -bzet
                x1 = rzet * Math.Cos(beta) * Math.Cos(fi)
                y1 = rzet * Math.Cos(beta) * Math.Sin(fi)
                z1 = rzet * Math.Sin(beta)
                x0 = x1 + 0.00000044036 * y1 - 0.000000190919 * z1
                y0 = -0.000000479966 * x1 + 0.917482137087 * y1 - 0.397776982902 * z1
                z0 = 0.397776982902 * y1 + 0.917482137087 * z1
            End If
            ' With elp=1, x0, y0 and z0 come from an earlier call.
            x1 = ct + x0
            y1 = st + y0
            z1 = tet + z0
        End If
        ' The Euclidean length of the difference vector is kept per body in Rz.
        delta = Math.Sqrt(x1 ^ 2 + y1 ^ 2 + z1 ^ 2)
        Rz(ipoz) = delta
    End Sub
    Public Sub wybierzSkale()
        wMax = frmAstrolog.Width - 12
        ' Visible is -1 when true, so 27 is taken off when the menu shows: a Height of 600 gives
        ' 538.
        hMax = frmAstrolog.Height + 27 * frmAstrolog.menuForm.Visible - 35
        If lupka Then
            orient = True
            If drukujPoziom Then
                If pdf Then
                    skalaX = 0.9207607!
                    skalaY = 1.5259259!
                Else
                    skalaX = 0.844691!
                    skalaY = 1.4!
                End If
            Else
                ' The reference area is 1262 by 540. skalaF takes the smaller ratio so drawings
                ' fit both ways.
                skalaX = wMax / 1262.0#
                skalaY = hMax / 540.0#
            End If
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            orient = lupOrient
            skalaF = 1.0! : skalaX = 1.0! : skalaY = 1.0!
        End If
    End Sub

End Module
