' Loads and saves program state held in module-wide fields, and prepares and draws the clock
' chart. zakres fills the zasp table from zakres.dat, zegczas and zegzap read and write the same
' eleven clock settings in zegar.txt, and the settings and person-record writers persist to their
' own files. zegar runs the time, house and position routines, then zapTyp copies the results into
' the slot-1 and slot-2 fields that the drawing routines use. Shared file-number fields are closed
' first if nonzero and set back to 0 after closing, so a nonzero value means a file is still open.
Option Strict Off
Option Explicit On

Partial Module Proced
    ''' <summary>
    ''' Reads zakres.dat, whose records are two bytes long, sequentially through the counter i. It
    ''' stores values for cells with t and j from 1 to 18 and derives cells 19 to 27 by copying
    ''' already-filled cells. One further record after the table sets iwt5, iw(5) and kondom.
    ''' </summary>
    Sub zakres()
        Dim i As Integer = 1
        Dim j, t, t1, t2 As Byte
        Dim l() As Integer
        ' Closes a file left open on FileNum so the number is not leaked before a new one is
        ' taken.
        If FileNum > 0 Then
            ReDim l(0)
            l(0) = FileNum
            FileClose(l)
        End If

        FileNum = FreeFile()
        FileOpen(FileNum, Application.StartupPath & "\zakres.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)
        ' Loop order matters: j runs innermost, then t, then t1, then t2. Every source cell a copy
        ' reads (a lower j or t, or t1 = 14) has already been filled in an earlier pass. In total
        ' 5*18*18*18 = 29160 records are read.
        For t2 = 0 To 4
            For t1 = 1 To 18
                For t = 1 To 27
                    For j = 1 To 27
                        ' Only the 18x18 block comes from the file; i advances only here, so cells
                        ' 19 to 27 consume no records.
                        If (t < 19) And (j < 19) Then
                            FileGet(FileNum, objZ, i)
                            ZakresTab = objZ
                            zasp(t2, t, j, t1) = ZakresTab.zakresAspektu
                            i += 1
                        End If
                        If t1 < 16 Then
                            ' Row and column 18 are overwritten from row and column 15 even after
                            ' being read, but only while t1 is below 16. For example, zasp(t2, 18,
                            ' 7, t1) becomes zasp(t2, 15, 7, t1).
                            If (t = 18) And (j = 18) Then
                                zasp(t2, t, j, t1) = zasp(t2, 15, 15, t1)
                            ElseIf j = 18 Then
                                zasp(t2, t, j, t1) = zasp(t2, t, 15, t1)
                            ElseIf t = 18 Then
                                zasp(t2, t, j, t1) = zasp(t2, 15, j, t1)
                            ElseIf ((t = 19) And (j = 20)) Or ((t = 20) And (j = 19)) Then
                                If t1 < 2 Then
                                    zasp(t2, t, j, t1) = zasp(t2, 13, 14, t1)
                                Else
                                    zasp(t2, t, j, t1) = zasp(t2, 14, 14, t1)
                                End If
                            ElseIf (j = 19) Or (j = 20) Then
                                zasp(t2, t, j, t1) = zasp(t2, t, 13, t1)
                            ElseIf (t = 19) Or (t = 20) Then
                                zasp(t2, t, j, t1) = zasp(t2, 13, j, t1)
                            ElseIf (t > 20) And (t < 25) And (j > 20) And (j < 25) Then
                                If t1 < 2 Then
                                    zasp(t2, t, j, t1) = zasp(t2, 13, 14, t1)
                                Else
                                    zasp(t2, t, j, t1) = zasp(t2, 14, 14, t1)
                                End If
                            ElseIf (j > 20) And (j < 25) Then
                                zasp(t2, t, j, t1) = zasp(t2, t, 14, t1)
                            ElseIf (t > 20) And (t < 25) Then
                                zasp(t2, t, j, t1) = zasp(t2, 14, j, t1)
                            ElseIf (t > 24) And (j > 24) Then
                                If t1 < 2 Then
                                    zasp(t2, t, j, t1) = zasp(t2, 6, 12, t1)
                                Else
                                    zasp(t2, t, j, t1) = zasp(t2, 17, 17, t1)
                                End If
                            ElseIf j > 24 Then
                                zasp(t2, t, j, t1) = zasp(t2, t, 17, t1)
                            ElseIf t > 24 Then
                                zasp(t2, t, j, t1) = zasp(t2, 17, j, t1)
                            End If

                        Else

                            ' For t1 of 16 to 18, every cell, including those just read, takes the
                            ' value stored at t1 = 14 for the same t2, t and j.
                            zasp(t2, t, j, t1) = zasp(t2, t, j, 14)
                        End If
                    Next j
                Next t
            Next t1
        Next t2
        ' The record after the table (i = 29161) holds a single value. kondom is that value
        ' divided by 100, so a stored 250 gives 2.5.
        FileGet(FileNum, objZ, i)
        ZakresTab = objZ
        iwt5 = ZakresTab.zakresAspektu
        iw(5) = iwt5
        kondom = iw(5) / 100
        ReDim l(0)
        l(0) = FileNum
        FileClose(l)
        FileNum = 0
    End Sub

    ''' <summary>
    ''' Writes iDruk(1) to iDruk(32) to ustaw.txt as one comma-separated line. Print adds no
    ''' separator itself, so each of the first 31 values gets a trailing comma and the last one gets
    ''' none.
    ''' </summary>
    Sub ZapiszUstawienia()
        Dim t As Short
        Dim l() As Integer
        If iDruk_num > 0 Then

            ReDim l(0)
            l(0) = iDruk_num
            FileClose(l)
        End If
        iDruk_num = FreeFile()
        FileOpen(iDruk_num, Application.StartupPath & "\ustaw.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
        For t = 1 To 31
            Print(iDruk_num, iDruk(t).ToString & ",")
        Next t
        Print(iDruk_num, iDruk(32).ToString)
        ReDim l(0)
        l(0) = iDruk_num
        FileClose(l)
        iDruk_num = 0
    End Sub

    Sub ZapiszZbiorczy()
        ' With 269-byte records, file length divided by 269 gives the record count. A 2690-byte
        ' file gives 10, so the last record, number 10, is read through the file open on BazaNum.
        LastRecord = FileLen(Application.StartupPath & "\osoby\" & spistemat(0) & ".dat") / 269
        FileGet(BazaNum, objO, LastRecord)
        Osoby = objO
        Dim zb_num As Byte = FreeFile()
        FileOpen(zb_num, Application.StartupPath & "\osoby\zbiorczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 269)
        LastRecord = FileLen(Application.StartupPath & "\osoby\zbiorczy.dat") / 269
        ' Appends at count + 1, so the record is added after the existing ones in zbiorczy.dat.
        ' The local file number is closed here and not kept.
        FilePut(zb_num, Osoby, LastRecord + 1)
        Dim l() As Integer
        ReDim l(0)
        l(0) = zb_num
        FileClose(l)
    End Sub

    ''' <summary>
    ''' Copies the current chart's fields into the slot-1 fields, and for comparison types into slot
    ''' 2 as well. typ 1 and 2 take slot 1 from the current chart, and typ 2 adds the A chart as
    ''' slot 2. typ 3 and 4 take B into slot 1 and A into slot 2.
    ''' </summary>
    Sub zapTyp()

        Dim t As Byte
        If typ = 1 Or typ = 2 Then
            If typ = 1 Then
                ' A True comparison equals -1, so wh is 1 when lw is "k" or "n" and 0 otherwise.
                wh = -1 * (lw = "k" Or lw = "n")
            Else
                ' With True as -1, the first test adds 3 and the second adds 4. For example, lw =
                ' "o" gives wh = 4, and lw = "t" gives 3.
                wh = -3 * (lw = "t" Or horoskop = "planetoidyTran" Or horoskop = "harmontra" Or (lw = "#" And horoskop = "doradixu")) _
                - 4 * (lw = "o" Or lw = "j")
            End If
            bezdom1 = bezdom
            imienazw1 = imienazw

            If bezdom1 <> "t" Then
                For t = 1 To 12
                    xx1(t) = x(t)
                Next t
            End If
            ' Bounds use True = -1. The loop starts at 0 for "horarna" and at 1 otherwise. It ends
            ' at 6 for "planetoidy" charts, 24 when the aspdom term is True, and 20 otherwise.
            For t = 1 + (horoskop = "horarna") To 20 + 14 * (Left(horoskop, 10) = "planetoidy") - 4 * (aspdom And typ < 3 And Not (Left(horoskop, 10) = "planetoidy"))
                If Left(horoskop, 10) = "planetoidy" Then
                    s1(t) = pa(t)
                    w1(t) = wpa(t)
                    kka1(t) = kapa(t)
                Else
                    s1(t) = s(t)
                    If lw = "%" Then
                        ir1 = ir
                        ip1 = ip
                    Else
                        ' The guard keeps w1 and kka1 to indices 1 to 20 when the loop runs to 24.
                        If t < 21 Then
                            w1(t) = w(t)
                            kka1(t) = ka(t)
                        End If
                    End If
                End If
            Next t
            ' Indices 25 to 27 lie beyond every loop bound above, so they are copied separately.
            If horoskop = "radix" And wysPla Then
                s1(25) = s(25)
                s1(26) = s(26)
                s1(27) = s(27)
            End If
            yy1 = y
            mm1 = m
            dd1 = d
            gg1 = g
            ff1 = f
            sc1 = sc
            If typ = 2 Then
                ' Slot 1 loses houses ("t") unless wkd is set or the chart is one of the three
                ' named kinds.
                If Not wkd And Not horoskop = "planetoidy" And Not horoskop = "arabskieRad" And Not horoskop = "gwiazdy38" Then
                    bezdom1 = "t"
                Else
                    bezdom1 = bezdom
                End If
                bezdom2 = bezdomA
                imienazw1 = imienazw
                imienazw2 = imienazwA
                For t = 1 To 12
                    xx2(t) = xA(t)
                Next t
                ' Runs to 24 when aspdom is True, otherwise 20. For a "Projekt" chart, the single
                ' values irA and ipA replace the per-index arrays.
                For t = 1 To 20 - 4 * (aspdom)
                    s2(t) = sA(t)
                    If nieradixA = "Projekt" Then
                        ir2 = irA
                        ip2 = ipA
                    Else
                        w2(t) = wA(t)
                        kka2(t) = kaA(t)
                    End If
                Next t
                yy2 = yyA
                mm2 = mmA
                dd2 = ddA
                gg2 = ggA
                ff2 = ffA
                sc2 = scA
            End If

        ElseIf typ = 3 Or typ = 4 Then
            ' Both slots always hold 20 bodies here, and wh is fixed at 2.
            wh = 2
            bezdom1 = bezdomB
            bezdom2 = bezdomA
            imienazw1 = imienazwB
            imienazw2 = imienazwA
            For t = 1 To 12
                xx1(t) = xB(t)
                xx2(t) = xA(t)
            Next t

            For t = 1 To 20
                s1(t) = sB(t)
                If nieradixB = "Projekt" Then
                    ir1 = irB
                    ip1 = ipB
                Else
                    w1(t) = wB(t)
                    kka1(t) = kaB(t)
                End If
                s2(t) = sA(t)
                If nieradixA = "Projekt" Then
                    ir2 = irA
                    ip2 = ipA
                Else
                    w2(t) = wA(t)
                    kka2(t) = kaA(t)
                End If
            Next t
            yy1 = yyB
            mm1 = mmB
            dd1 = ddB
            gg1 = ggB
            ff1 = ffB
            sc1 = scB
            yy2 = yyA
            mm2 = mmA
            dd2 = ddA
            gg2 = ggA
            ff2 = ffA
            sc2 = scA
        End If
    End Sub

    Sub zegar(ByVal parametr As String, ByVal graph As Graphics)

        znakczas = "góra"
        bezdom = "n"
        czasgw()
        domy("")
        pozycje("")
        ' zapTyp reads the results of czasgw, domy and pozycje, so it must follow them and precede
        ' the drawing calls.
        zapTyp()
        hName("Arial")
        kolko(graph)
        wiersz = 22
        ow = wiersz
        ' In the non-aspect view, houses are printed only for "zegar" charts or when wkd is set.
        ' The menu text offers the other mode.
        If Not zegasp Then
            If horoskop = "zegar" Then
                hlocate(13, 1)
                drukujDomy(1, graph)
                drukujPlanety(1, graph)
            Else
                If wkd Then
                    drukujDomy(1, graph)
                    drukujPlanety(1, graph)
                Else
                    drukujPlanety(1, graph)
                End If
            End If
            badajZacme(graph)
            If jałowy = 1 Or jałowy = 3 Or jałowy = 5 Or jałowy = 7 Then
                badajJałowy(graph)
            End If
            frmAstrolog.mnuZegAsp.Text = "Pokaż aspekty"
        Else
            If lw = "z" Then
                hlocate(14, 1)
                hSize(9)
                dlugszer(graph)
                hlocate(25, 1)
                drukujDomy(1, graph)
                aspklik(graph)
                ' When orient is on and not printing, the origin is shifted by (600, -450) in
                ' scaled units. bmtx, bmty and trans record the shift.
                If orient And Not drukuj Then
                    graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                    bmtx = 600
                    bmty = -450
                    trans = True
                End If
                Planet(graph)
            Else
                If wkd Then
                    drukujDomy(1, graph)
                    drukujPlanety(1, graph)
                    aspklik(graph)
                    If orient And Not drukuj Then
                        graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                        bmtx = 600
                        bmty = -450
                        trans = True
                    End If
                Else
                    drukujPlanety(1, graph)
                    aspklik(graph)
                    If orient And Not drukuj Then
                        graph.TranslateTransform(600 * skalaX, -450 * skalaY)
                        bmtx = 600
                        bmty = -450
                        trans = True
                    End If
                End If
            End If
            aspclick(graph)
            AktForm = 1
            frmAstrolog.mnuZegAsp.Text = "Pomiń aspekty"
        End If
        ' Under the same condition, applies the opposite offset and resets bmtx, bmty and trans,
        ' whichever branch ran.
        If orient And Not drukuj Then
            graph.TranslateTransform(-600 * skalaX, 450 * skalaY)
            bmtx = 0
            bmty = 0
            trans = False
        End If
        frmAstrolog.imgLupa.Visible = horoskop = "zegar"
    End Sub

    ''' <summary>
    ''' Reads the eleven fields in the same order zegzap writes them. Unless lw is "#" or a crystal
    ''' chart shows its horoscope, the date and time are then replaced by the current ones.
    ''' </summary>
    Sub zegczas()
        Dim l() As Integer
        If zegNum > 0 Then
            ReDim l(0)
            l(0) = zegNum
            FileClose(l)
        Else
            zegNum = FreeFile()
        End If
        FileOpen(zegNum, Application.StartupPath & "\zegar.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)

        Input(zegNum, mt)
        Input(zegNum, mpol)
        Input(zegNum, l1m)
        Input(zegNum, l2m)
        Input(zegNum, dg)
        Input(zegNum, b1m)
        Input(zegNum, b2m)
        Input(zegNum, sg)
        Input(zegNum, sc)
        Input(zegNum, tetka)
        Input(zegNum, ptw)
        ReDim l(0)
        l(0) = zegNum
        FileClose(l)
        zegNum = 0
        unic = 1
        If lw <> "#" And Not (Left(horoskop, 9) = "krysztaly" And odkryj = "horoskop") Then zegdata()
    End Sub

    Sub zegdata()
        d = Now.Day
        m = Now.Month
        y = Now.Year
        ' The hour is offset by zcz with no wrap. At 23:00 with zcz = 2, g becomes 25.
        g = Now.Hour + zcz
        f = Now.Minute
    End Sub


    Sub zegzap()

        Dim l() As Integer
        If zegNum > 0 Then
            ReDim l(0)
            l(0) = zegNum
            FileClose(l)
        Else
            zegNum = FreeFile()
        End If
        FileOpen(zegNum, Application.StartupPath & "\zegar.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
        ' Str gives a leading space for non-negative numbers and always uses a period as the
        ' decimal sign. Trim drops the space so Input can read the values back.
        Print(zegNum, mt & "," & mpol & "," & Trim(Str(l1m)) & "," & Trim(Str(l2m)) & "," & dg & "," & Trim(Str(b1m)) & "," & Trim(Str(b2m)) & "," & sg & "," & sc & "," & tetka & "," & ptw)

        ReDim l(0)
        l(0) = zegNum
        FileClose(l)
        zegNum = 0

    End Sub

    ''' <summary>
    ''' Zeroes fig(1 to 18), a and b (1 to 153) and the module-level k and l.
    ''' </summary>
    Sub ZerowaniePlanet()
        Dim i As Byte
        For i = 1 To 18
            fig(i) = 0
        Next
        For i = 1 To 153
            a(i) = 0 : b(i) = 0
        Next i

        k = 0 : l = 0
    End Sub
End Module
