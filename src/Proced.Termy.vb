' Draws a coloured ring of 60 segments with marker dots on a chart. It also searches hour by hour
' for when a body's separation from body 2 crosses an aspect angle, and copies the records of two
' random-access files into parallel arrays. These parts share module-level state rather than
' parameters. The drawing reads xx1, s1 and the print flags, and the search reads the s array that
' pozycje fills. The loaders need LastRecord to hold the record count before they run.
Partial Module Proced
    Public Sub KoloryŻywiołów(ByVal m0 As Integer, ByVal n0 As Integer, ByVal o As Integer, ByVal graph As Drawing.Graphics)
    End Sub
    Public Sub termy(ByVal graph As Drawing.Graphics)
        Dim i As Short

        Dim wys As Short
        Dim o As Single

        Dim olowek As Pen = Pens.Red
        Dim ob As Rectangle
        Dim pedzel As Brush

        ' The ring has radius o. xd is the offset of xx1(1) inside its 30-degree sign, so
        ' xx1(1)=75 gives xd=15.
        wys = 0 : o = 2.35051541E+02 : pedzel = Brushes.White
        xd = xx1(1) - 30 * Int(xx1(1) / 30)
        stb = 90 - xx1(1)
        Dim kat As Integer
        ' kat is 6 minus the sign number, reduced into 0..11 by a floor-based modulo so that
        ' negatives wrap. For example, xx1(1)=250 gives 6-8=-2, then -2-12*Int(-2/12)=10.
        kat = CShort(Int(xx1(1) / 30))
        kat = 6 - kat
        kat = CShort(Int(kat - 12 * Int(kat / 12)))
        If lupka Then
            ' Under magnification the centre and size are scaled. The box height and top offset
            ' use skalaX too, so the box stays square.
            ob = New Rectangle((m0 + 7) * skalaX - o * skalaX, (n0 + 11) * skalaY - o * skalaX, 2 * o * skalaX, 2 * o * skalaX)
        Else
            ob = New Rectangle(m0 + 7 - o, n0 + 11 - o, 2 * o, 2 * o)
        End If

        ' Each segment takes a one-digit colour code from term2 or term4 and a two-digit sweep
        ' from term1 or term3. A code outside 1..5 keeps the previous brush.
        For i = 1 To 60
            If terEgip = True Then
                j = Mid(term2, i, 1)
            Else
                j = Mid(term4, i, 1)
            End If

            If (drukuj And orient) And (tlo = 0 Or wydruk_mono) Then
                pedzel = Brushes.White

            ElseIf j = 1 Then
                pedzel = Brushes.DarkOrange
            ElseIf j = 2 Then
                pedzel = Brushes.LimeGreen
            ElseIf j = 3 Then
                pedzel = Brushes.Red
            ElseIf j = 4 Then
                pedzel = Brushes.MediumBlue
            ElseIf j = 5 Then
                pedzel = Brushes.DarkViolet
            End If

            If terEgip = True Then
                k = Mid(term1, 2 * i - 1, 2)
            Else
                k = Mid(term3, 2 * i - 1, 2)
            End If
            ' wys is the running total of sweeps, including this one. The start angle xd - wys -
            ' 30*kat therefore puts each segment directly before the one drawn just before it.
            wys += k

            If ((drukuj And orient) And (tlo = 0 Or wydruk_mono)) Then
                ' When printing with orient set and either tlo at 0 or monochrome output, only a
                ' 0.2-degree black sliver is drawn at each boundary, giving divider lines instead
                ' of fills.
                graph.FillPie(Brushes.Black, ob, xd - wys - 30 * kat, 0.2)
            Else
                graph.FillPie(pedzel, ob, xd - wys - 30 * kat, k)
            End If
        Next
        If lupka = True Then
            ob = New Rectangle((m0 + 7) * skalaX - o1 * skalaX, (n0 + 11) * skalaY - o1 * skalaX, 2 * o1 * skalaX, 2 * o1 * skalaX)
        Else
            ob = New Rectangle(m0 + 7 - o1, n0 + 11 - o1, 2 * o1, 2 * o1)
        End If

        ' A disc of radius o1 is painted over the centre, so only an outer band of the slices
        ' stays visible.
        If drukuj And orient Then
            graph.FillPie(Brushes.White, ob, 0, 360)
        Else
            graph.FillPie(kolorPedzla, ob, 0, 360)
        End If

        For i = 1 To 20
            ' Entries of 1000 or more are skipped. So are the indices turned off by the wys flags
            ' or by bezdom1 being "t".
            If s1(i) < 1000 Then
                If (wysCer = False And i = 6) Or (wysEri = False And i = 12) Or (bezdom1 = "t" And (i = 12 Or i = 13 Or i = 19 Or i = 20)) Or (wysCzK = False And i = 16) Or (wysChi = False And i = 17) Or (wysVtx = False And i = 19) Or (wysPkt = False And i = 20) Then
                Else
                    ' Dots sit at radius 295*st and angle stb + s1(i), so stb = 90 - xx1(1)
                    ' rotates them with the ring.
                    mx = m0 - fnx(295 * st, stb + s1(i))
                    ny = n0 + fny(295 * st, stb + s1(i))

                    If (drukuj And orient) And (tlo = 0 Or wydruk_mono) Then
                        okrag(mx, ny, 1, Color.Black, graph)
                    Else
                        okrag(mx, ny, 1, Color.White, graph)
                    End If

                End If
            End If
        Next

        barwa = atrament
        If odkryj <> "ciagly" Then
            If druknum1 > 0 Then
                If drukuj = False Then
                    If (lw = "v" And blokujMysze = "klik") Or (horoskop = "sfera" And grafik = True) Or horoskop = "pomoc" Then
                    Else
                        Dim pnum As Byte = druknum1
                        ' Writes a "term" record with centre, radius, xd and kat to file druknum1.
                        ' A True Boolean is -1, so subtracting bmtx times the condition adds bmtx
                        ' exactly when the condition holds.
                        Print(pnum, "term," & Str(m0 - bmtx * ((lw = "v" And jestastro) Or (orient And drukuj = False))) & "," & Str(n0 - bmty * ((lw = "v" And jestastro) Or (orient And drukuj = False))) & "," & Str(o) & "," & Str(xd) & "," & Str(kat) & vbCrLf)
                    End If
                End If
            End If
        End If
    End Sub
    Public Sub tranjał()
        Dim i As Integer, j As Integer, ilo As Integer
        Dim l As Integer
        Dim las(12, 2) As Double, wck(12, 2) As Double
        Dim lac(12, 2) As Double, wcc(12, 2) As Double
        ' Positions are computed at the start date j1. wcc then holds each included body's
        ' separation from body 2 at the previous sample.
        jał = 0 : y = y1bior
        m = m1bior : d = d1bior : g = g1bior : f = f1bior
        sc = s1bior : jd = j1
        pozycje("pozy")
        For i = 1 To 12
            ' Bodies 2, 13, 14, 16 and 17 are never tested. Bodies 6, 11 and 12 drop out for years
            ' below -1 or from 2500 on, and 6 or 12 also drop out when their flag is off. The same
            ' test recurs in each loop so that all arrays stay in step.
            If Not (i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17) Then
                wcc(i, 2) = s(i) - s(2)
            End If
        Next

        ' One sample per hour, so j2-j1=1.5 gives Int(36)+1=37 steps.
        ilo = Int(24 * (j2 - j1)) + 1
        For j = 1 To ilo
            jd = j1 + j / 24 : pozycje("pozy")
            For i = 1 To 12
                If Not (i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17) Then
                    lac(i, 2) = s(i) - s(2)
                End If
            Next
            ' l selects the aspect angle 30*l, from 0 to 180. The 30 case runs only when jałowy is
            ' 2, 3 or at least 6, and the 150 case only when jałowy is at least 4.
            For l = 0 To 6
                If l = 1 And (jałowy < 2 Or jałowy = 4 Or jałowy = 5) Then
                    Continue For
                End If
                If l = 5 And jałowy < 4 Then
                    Continue For
                End If
                For i = 1 To 12
                    If i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17 Then
                    Else
                        ' Conjunction uses the raw difference. Angles 30..150 fold both samples
                        ' into 0..180, and 180 uses 0..360 so the target is not at a fold.
                        If l = 0 Then
                            las(i, 2) = lac(i, 2) : wck(i, 2) = wcc(i, 2)
                        ElseIf l < 6 Then
                            las(i, 2) = lac(i, 2) - 360 * Int(lac(i, 2) / 360)
                            wck(i, 2) = wcc(i, 2) - 360 * Int(wcc(i, 2) / 360)
                            If las(i, 2) > 180 Then
                                las(i, 2) = 360 - las(i, 2)
                            End If
                            If wck(i, 2) > 180 Then
                                wck(i, 2) = 360 - wck(i, 2)
                            End If
                        Else
                            las(i, 2) = lac(i, 2) - 360 * Int(lac(i, 2) / 360)
                            wck(i, 2) = wcc(i, 2) - 360 * Int(wcc(i, 2) / 360)
                        End If
                        ' No crossing is counted when both samples lie on the same side of 30*l.
                        ' For l=0, a sign change with a jump over 60 degrees is treated as a wrap,
                        ' while a same-sign jump of 60 or more counts as passing through 360. For
                        ' l=6, jumps over 60 are rejected.
                        If (l > 0 And Math.Sign(wck(i, 2) - 30 * l) = Math.Sign(las(i, 2) - 30 * l)) Or (l = 0 And ((Math.Sign(wck(i, 2)) <> Math.Sign(las(i, 2)) And Math.Abs(wck(i, 2) - las(i, 2)) > 60) Or (Math.Sign(wck(i, 2)) = Math.Sign(las(i, 2)) And Math.Abs(wck(i, 2) - las(i, 2)) < 60))) Or (l = 6 And Math.Abs(wck(i, 2) - las(i, 2)) > 60) Then
                        Else
                            Dim lb As Double, m As Integer
                            ' Linear interpolation gives the minutes into the hour. With aspect
                            ' 60, previous 55 and current 63, this gives 60*5/8=37.5, so at j=3
                            ' m=120+37=157 minutes after j1. This local m is separate from the
                            ' module's m set above.
                            lb = 60 * Math.Abs(wck(i, 2) - 30 * l) / (Math.Abs(wck(i, 2) - 30 * l) + Math.Abs(las(i, 2) - 30 * l))
                            m = 60 * (j - 1) + Int(lb)
                            ' Subtracting the Boolean adds 1 when m is 0, so a hit is never
                            ' reported at zero minutes.
                            m -= (m = 0)
                            ' Only hits before iko count. The three listed modes keep the latest
                            ' hit, storing the aspect in elk and the body in ell. Other modes
                            ' return the first hit found.
                            If m < iko Then
                                If horoskop = "pusty" Or horoskop = "elekcja" Or horoskop = "horarna" Then
                                    If m > jał Then
                                        jał = m : elk = l : ell = i
                                    End If
                                Else
                                    jał = m
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                Next
            Next
            ' The current sample becomes the previous one for the next hour.
            For i = 1 To 12
                If i = 2 Or ((i = 6 Or i = 11 Or i = 12) And (y < -1 Or y >= 2500)) Or (i = 6 And wysCer = False) Or (i = 12 And wysEri = False) Or i = 13 Or i = 14 Or i = 16 Or i = 17 Then
                Else
                    wcc(i, 2) = lac(i, 2)
                End If
            Next
        Next
    End Sub
    Public Sub TransformujMiasta()
        Dim i As Short
        ' Arrays are sized LastRecord+1 and filled from index 1, so slot 0 stays empty.
        miasto = New String(LastRecord) {}
        miastosd = New Byte(LastRecord) {}
        miastomd = New Byte(LastRecord) {}
        miastoss = New Byte(LastRecord) {}
        miastoms = New Byte(LastRecord) {}
        miastost = New String(LastRecord) {}
        For i = 1 To LastRecord
            FileGet(miastaNum, objM, i)
            Miasta = CType(objM, MiastaInfo)

            ' odkodujMiasto runs with bkod set to the zero-based record index, after the read and
            ' before the fields are copied.
            bkod = i - 1
            odkodujMiasto()
            miasto(i) = Miasta.miasto
            miastosd(i) = Miasta.stopnieDlug
            miastomd(i) = Miasta.minutyDlug
            miastoss(i) = Miasta.stopnieSzer
            miastoms(i) = Miasta.minutySzer
            miastost(i) = Miasta.strefa

        Next

        ' In slots 0..8 other than tranSpis, a value of 4 or more loses 4, so 6 becomes 2.
        For i = 0 To 8

            If i <> tranSpis Then
                If cityWczyt(i) > 3 Then
                    cityWczyt(i) = cityWczyt(i) - 4
                End If

            End If
        Next
        LastMiasta = LastRecord
    End Sub
    Public Sub TransformujTowns()
        Dim i As Short
        city = New String(LastRecord) {}
        cityp = New String(LastRecord) {}
        citysd = New Byte(LastRecord) {}
        citymd = New Byte(LastRecord) {}
        citydg = New String(LastRecord) {}
        cityss = New Byte(LastRecord) {}
        cityms = New Byte(LastRecord) {}
        citysg = New String(LastRecord) {}
        citys1 = New String(LastRecord) {}
        citys2 = New String(LastRecord) {}
        citys3 = New String(LastRecord) {}
        citys4 = New String(LastRecord) {}
        citys5 = New String(LastRecord) {}

        For i = 1 To LastRecord
            FileGet(townsNum, objT, i)
            Towns = CType(objT, TownsInfo)

            ' Same order as for cities: bkod is set before odkodujTown, and the fields are copied
            ' afterwards.
            bkod = i - 1
            odkodujTown()
            city(i) = Towns.miasto
            cityp(i) = Towns.panstwo
            citysd(i) = Towns.stopnieDlug
            citymd(i) = Towns.minutyDlug
            citydg(i) = Towns.dlugGeog
            cityss(i) = Towns.stopnieSzer
            cityms(i) = Towns.minutySzer
            citysg(i) = Towns.szerGeog
            citys1(i) = Towns.strefa1
            citys2(i) = Towns.strefa2
            citys3(i) = Towns.strefa3
            citys4(i) = Towns.strefa4
            citys5(i) = Towns.strefa5

        Next

        For i = 0 To 8
            If i <> tranSpis Then
                ' Together these two tests strip the 2 and 1 parts from codes 0..7 and leave only
                ' the 4 part. For example, 7 becomes 5 and then 4. Values above 7 are untouched.
                If cityWczyt(i) = 2 Or cityWczyt(i) = 3 Or cityWczyt(i) = 6 Or cityWczyt(i) = 7 Then
                    cityWczyt(i) = cityWczyt(i) - 2
                End If

                If cityWczyt(i) = 1 Or cityWczyt(i) = 3 Or cityWczyt(i) = 5 Or cityWczyt(i) = 7 Then
                    cityWczyt(i) = cityWczyt(i) - 1
                End If
            End If
        Next

        LastTowns = LastRecord
    End Sub
End Module
