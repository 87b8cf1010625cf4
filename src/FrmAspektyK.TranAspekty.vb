' Builds a column table of periodic transits, progressions or directions. After Nagłówek fixes the
' start date, the range is cut into bb steps of half-months, days or hours, chosen by cykl. Each
' step recomputes the moving positions and compares them with the previous step's angular
' distances to find aspects crossed in between. Hits are bucketed by day or hour through
' TranKolejnyAspekt, then printed through TranKolumnaData, TranKolumnaAspekt and TranTabelka,
' which share the kolasp/kolkol buffer and the ja counters. The arrays u/xv hold the previous
' step's distances and t/xy the current ones.
Partial Public Class FrmAspektyK
    Public Sub TranAspekty()
        Dim krok As Integer, bb As Integer, bb1 As String
        lx = 0 : dzien = 0 : lic = 0 : licz = 0 : liczmax = 0 : bu = False
        ' A true comparison is -1 in VB, so each matching clause adds 3 or 4. lw "t" gives 3, lw
        ' "o" (or "j" outside tranzOkresDyr) gives 4, and no match gives 0. wh is then used as the
        ' first index into zasp.
        wh = -3 * (lw = "t" Or horoskop = "tranzOkresDyr") - 4 * (lw = "o" Or lw = "j" And Not horoskop = "tranzOkresDyr")
        ' Each true test subtracts 1, so en is 8, 7 or 6.
        en = 8 + (lw = "m") + (rw = 1)
        lp = 0 : wiersznum = 0
        ' Clears the per-column row counters that TranKolumnaAspekt increments.
        For j As Short = 1 To 27 : ja(j) = 0 : Next
        Nagłówek()
        If bb1 = "brak" Then
            wyraz1 = "brak aspektu" : etra = 2
        Else
            wyraz1 = Nothing
            If cykl = 4 Then
                lx = 1
                If yp <> yk Then Rok()
            ElseIf rw > 2 AndAlso (Not yp = yk Or Not mp = mk) Then
                ' miesiac holds month names in 11-character slots. For m = 3 the slot starts at
                ' 23, and the trimmed length keeps only the name.
                nes = Len(Trim(Mid(miesiac, 11 * m - 10, 11)))
                wyraz1 = Mid(miesiac, 11 * m - 10, nes)
                Rok()
            End If
            czasgw()
            If horoskop = "progrOkresSek" Then
                ' For period secondary progressions the progressed positions are computed once
                ' here. The working date is then replaced by the progressed date fields, with
                ' seconds dropped unless liczSekundy.
                bb = 0 : progresje() : datajul() : gdwa() : uni() : pozycjeTab("")
                y = ypro : m = mpro : d = dpro : g = gpro : f = fpro : skd = skdpro
                If Not liczSekundy Then skd = 0
            End If
            If lw = "t" Then pozycjeTab("")
            ' And binds tighter than Or, so a description file is opened only when ezak is set and
            ' the description option matching lw is on. Any handle still open is closed first.
            If (opistran And lw = "t" Or opisprog And lw = "o" Or opissolar And lw = "s") And ezak Then
                If FileNum > 0 Then FileClose(FileNum)
                FileNum = FreeFile()
                FileOpen(FileNum, Application.StartupPath & "\Opis.tra", OpenMode.Output)
                If lw = "t" Then
                    opistra()
                ElseIf lw = "s" Then
                    opissol()
                End If
            End If
            ' Seeds the previous-step distances. u holds each moving body minus each natal point
            ' (or directed point for tranzOkresDyr), and xv holds the same against the cusps xA.
            ' Positions of 1000 or more are left out.
            For i As Short = 1 To 17
                If pewu(i) And s(i) < 1000 Then
                    For j As Short = 1 To 17
                        If horoskop = "tranzOkresDyr" Then
                            If padyr(j) < 1000 Then u(i, j) = s(i) - padyr(j)
                        Else
                            If sA(j) < 1000 Then u(i, j) = s(i) - sA(j)
                        End If
                    Next
                    For j As Short = 1 To 12 : xv(i, j) = s(i) - xA(j) : Next
                End If
                ' When sd ends in C or c, cusps 1 and 10 are measured against sA(13) and sA(14)
                ' instead of xA.
                If Microsoft.VisualBasic.Right(sd, 1) = "C" Or Microsoft.VisualBasic.Right(sd, 1) = "c" Then
                    xv(i, 1) = s(i) - sA(13) : xv(i, 10) = s(i) - sA(14)
                End If
            Next
            ' bb is the number of steps. With rw = 2 it is 24 for cykl 4 or 6, else dk.
            If rw = 2 Then
                If cykl = 4 Then
                    bb = 24
                ElseIf cykl = 6 Then
                    bb = 24
                Else
                    bb = dk
                End If
            ElseIf rw > 2 Then
                If cykl = 4 Then
                    ' Half-month steps give 24 per year plus 2 per month, counting the end month.
                    ' For example, January 2000 to December 2001 gives 24 + 24 = 48.
                    bb = 24 * (yk - yp) + 2 * (mk - mp + 1)
                Else
                    ' The end date is swapped into y/m/d just long enough for datajul to give its
                    ' Julian day, then swapped back and the start recomputed. jd is restored from
                    ' jpocz afterwards.
                    jpocz = jd : swapInt(y, yk) : swapInt(m, mk) : swapInt(d, dk)
                    datajul() : jdkonc = jd : swapInt(y, yk) : swapInt(m, mk) : swapInt(d, dk)
                    datajul()
                    ' Days are counted inclusively, and hourly steps give 24 steps per day.
                    If cykl < 6 Then bb = jdkonc - jd + 1 Else bb = 24 * CInt(jdkonc - jd + 1)
                    jd = jpocz
                End If
            End If
            For krok = 1 To bb
                datybiezInfo()
                frmAstrolog.mnuCzas.Visible = True : frmAstrolog.mnuCzas.Text = databiez : frmAstrolog.menuForm.Refresh()
                ' A gFlag of 5 ends the run at the top of a step, closing the description file if
                ' one is open.
                If gFlag = 5 Then
                    gFlag = 1
                    If (opistran And lw = "t" Or opisprog And lw = "o" Or opissolar And lw = "s") And ezak And FileNum > 0 Then FileClose(FileNum) : FileNum = 0
                    Exit Sub
                End If
                ' The step's own date is saved in des/mes/ys/gs/fs before y/m/d advance to the
                ' next step's start. The labels below use these saved values.
                des = d : mes = m : ys = y : gs = g : fs = f
                ' wp is set to 1 by Nagłówek and keeps the first month or year boundary from
                ' adding a heading. It is cleared once a step starts past the first day, month or
                ' hour.
                If des > 1 And cykl = 5 Or mes > 1 And cykl = 4 Or cykl = 6 And gs > 0 Then wp = 0
                verdat()
                ' Half-month steps toggle lx. Starting from 1, the step covers days 1–15 and the
                ' next starts on the 16th. Starting from 16, the month advances and the next step
                ' starts on the 1st.
                If cykl = 4 Then
                    If lx = 1 Then
                        lx = 16 : d = 16
                    Else
                        lx = 1 : mes = m : d = 1 : m = m + 1 : badm()
                    End If
                    datunia = ys.ToString
                ElseIf cykl = 5 Then
                    d = d + 1
                    ' Dates 5–14 October 1582 are skipped, and krok advances by the same 10.
                    If y = 1582 And m = 10 And d = 5 Then d = d + 10 : krok = krok + 10
                    badd() : datunia = mes.ToString
                ElseIf cykl = 6 Then
                    g = g + 1 : badg() : badd() : datunia = des.ToString
                End If
                If cykl = 4 Then
                    ' When the step is the first half of January, a year heading is appended and
                    ' kolasp(0) and liczmax are reset. The very first such boundary is skipped
                    ' while wp is still set.
                    If lx = 16 And m = 1 Then
                        If wp = 0 Then Rok() : datunia = ys.ToString : kolasp(0) = Nothing : liczmax = 0 Else wp = 0
                    End If
                Else
                    ' On the first day of a month at midnight, the month name and year are rebuilt
                    ' into wyraz1 in the same way.
                    If des = 1 And gs = 0 And fs = 0 Then
                        If wp = 0 Then
                            nes = Len(Trim(Mid(miesiac, 11 * mes - 10, 11)))
                            wyraz1 = Mid(miesiac, 11 * mes - 10, nes)
                            Rok() : datunia = des.ToString : kolasp(0) = Nothing : liczmax = 0
                        Else
                            wp = 0
                        End If
                    End If
                End If
                ' Directions and secondary progressions recompute positions every step.
                ' tranzOkresDyr copies them into padyr as targets, while lw "o" recomputes the
                ' progressed chart.
                If horoskop = "tranzOkresDyr" Or horoskop = "progrOkresSek" Then
                    progresje()
                    If horoskop = "tranzOkresDyr" Then
                        For i As Short = 1 To 17 : padyr(i) = s(i) : Next
                    ElseIf lw = "o" Then
                        datajul() : gdwa() : uni() : pozycjeTab("")
                    End If
                    y = ypro : m = mpro : d = dpro : g = gpro : f = fpro : skd = skdpro : If Not liczSekundy Then skd = 0
                End If
                ' Transits need fresh positions for the step's date. gdwa runs only for kw = 3 or
                ' hourly steps.
                If lw = "t" Or horoskop = "tranzOkresDyr" Then
                    datajul()
                    If kw = 3 Or cykl = 6 Then gdwa()
                    uni() : pozycjeTab("")
                End If
                For i As Short = 1 To 29 : jy(i) = 0 : Next
                ' True is -1, so the bucket count is 16 for half-months, 25 for days and 60
                ' otherwise. The lpe bounds below work the same way: 25 or 16 rows, and 51 or 29
                ' columns depending on ezak.
                For k As Short = 1 To 60 + 44 * (cykl = 4) + 35 * (cykl = 5)
                    ha(k) = 0
                    For j As Short = 1 To 100
                        av(k, j) = 0 : ay(k, j) = 0 : gr(k, j) = 0 : tu(k, j) = 0 : lde(k, j) = 0
                    Next
                Next
                For l As Short = 1 To 16 - 9 * (cykl = 5)
                    For m As Short = 1 To 29 - 22 * (ezak)
                        lpe(l, m) = 0
                    Next
                Next
                For i As Short = 1 To 17
                    If pewu(i) And s(i) < 1000 Then
                        If bezdom <> "t" Then
                            For j As Short = 1 To 12 : xy(i, j) = s(i) - xA(j) : Next
                        End If
                        If Microsoft.VisualBasic.Right(sd, 1) = "C" Or Microsoft.VisualBasic.Right(sd, 1) = "c" Then
                            xy(i, 1) = s(i) - sA(13) : xy(i, 10) = s(i) - sA(14)
                        End If
                    End If
                Next
                ' The aspect angle is 30 * nrAsp, from 0 to 180 degrees. A hit is recorded when
                ' the signed distance to that angle has opposite signs at the previous step (uu)
                ' and this step (tt), so it was exact in between.
                For nrAsp As Short = 0 To 6
                    For j As Short = 1 To 17
                        If pewu(j) And s(j) < 1000 Then
                            ' With ezak, targets run to 51, and k - 17 * Int((k - 1) / 17) maps
                            ' them back to 1..17 (k = 20 gives 3). The last factor is 0 for k ≤
                            ' 17, 1 for 18..34 and -1 for 35..51. The second and third passes
                            ' therefore shift the target by minus and plus the zasp value.
                            For k As Short = 1 To 17 - 34 * (ezak)
                                If lw = "t" And sA(k - 17 * Int((k - 1) / 17)) = 1000 Then Continue For
                                ' bezdomA "t" leaves out targets 13 and 14.
                                If bezdomA = "t" And (k - 17 * Int((k - 1) / 17) = 13 Or k - 17 * Int((k - 1) / 17) = 14) Then Continue For
                                t(j, k) = s(j) - sA(k - 17 * Int((k - 1) / 17)) - zasp(wh, j, k - 17 * Int((k - 1) / 17), nrAsp + 1) * -(ezak) *
                                    (-((k > 17) And (k < 35)) - -(k > 34))
                                u(j, k) = u(j, k - 17 * Int((k - 1) / 17)) - zasp(wh, j, k - 17 * Int((k - 1) / 17), nrAsp + 1) * -(ezak) *
                                    (-((k > 17) And (k < 35)) - -(k > 34))
                                If nrAsp > 0 Then
                                    ' Distances are wrapped to 0..360 and, for 30°–150°, folded to
                                    ' 0..180 (Math.Sign(nrAsp - 0.5) is 1 here). At 180° there is
                                    ' no fold, and a jump of more than 60° between steps is
                                    ' ignored.
                                    tt(j, k) = t(j, k) - 360 * Int(t(j, k) / 360) : uu(j, k) = u(j, k) - 360 * Int(u(j, k) / 360)
                                    If nrAsp < 6 Then
                                        If tt(j, k) > 180 Then tt(j, k) = Math.Sign(nrAsp - 0.5) * (360 - tt(j, k))
                                        If uu(j, k) > 180 Then uu(j, k) = Math.Sign(nrAsp - 0.5) * (360 - uu(j, k))
                                    ElseIf Math.Abs(uu(j, k) - tt(j, k)) > 60 Then
                                        Continue For
                                    End If
                                Else
                                    tt(j, k) = t(j, k) : uu(j, k) = u(j, k)
                                End If
                                ' Example for 90°: uu = 88 and tt = 91 give signs -1 and 1, so the
                                ' hit counts. 88 and 89 would be skipped.
                                If nrAsp > 0 And Math.Sign(uu(j, k) - 30 * nrAsp) = Math.Sign(tt(j, k) - 30 * nrAsp) Then Continue For
                                ' Conjunctions use the raw differences. A sign change within 60°
                                ' passes, and so does an equal-sign jump of 60° or more.
                                If nrAsp = 0 And (Not Math.Sign(uu(j, k)) = Math.Sign(tt(j, k)) And Math.Abs(uu(j, k) - tt(j, k)) > 60 Or
                                    Math.Sign(uu(j, k)) = Math.Sign(tt(j, k)) And Math.Abs(uu(j, k) - tt(j, k)) < 60) Then Continue For
                                ' Half-month steps place the hit on a day by linear interpolation.
                                ' zet starts as the days in the half (15, or wd - 15 in the second
                                ' half, when lx = 1) scaled by the share of the way to the exact
                                ' angle. For example, uu - 90 = -2 and tt - 90 = 4 give 15 * 2 / 6
                                ' = 5, so zet = 6 and h1 = 6. In a second half zet gains 15 while
                                ' h1 stays 1-based.
                                If cykl = 4 Then
                                    zet = 15 - (wd - 30) * (lx = 1)
                                    zet = zet * Math.Abs(uu(j, k) - 30 * nrAsp) / (Math.Abs(uu(j, k) - 30 * nrAsp) + Math.Abs(tt(j, k) - 30 * nrAsp))
                                    zet = 1 - 15 * (lx = 1) + Int(zet) : h1 = Int(zet + 15 * (lx = 1))
                                    If y = 1582 And m = 10 And lx = 16 Then zet = 1 + Int(zet / 3) : If zet > 4 Then zet = 15
                                ElseIf cykl > 4 Then
                                    ' Daily and hourly steps use a single bucket.
                                    h1 = 1
                                End If
                                ' lpe counts hits per bucket and target. jy keeps the highest
                                ' count per bucket, which is how many ranks the print loop must
                                ' walk.
                                lpe(h1, k - 17 * Int((k - 1) / 17)) += 1
                                If lpe(h1, k - 17 * Int((k - 1) / 17)) > jy(h1) Then jy(h1) = lpe(h1, k - 17 * Int((k - 1) / 17))
                                ' n1 = 0 marks a body target for TranKolejnyAspekt.
                                n1 = 0
                                TranKolejnyAspekt(j, k, nrAsp)
                            Next
                            ' Cusps 1 and 10 are skipped, and non-conjunction aspects to cusps are
                            ' tested only when kw = 2. The same crossing tests apply, using xy/xv
                            ' as the current and previous distances.
                            If bezdomA <> "t" Then
                                For k As Short = 1 To 12
                                    If Not k = 1 And Not k = 10 And Not (nrAsp > 0 And Not kw = 2) Then
                                        If nrAsp > 0 Then
                                            tt(j, k) = xy(j, k) - 360 * Int(xy(j, k) / 360) : uu(j, k) = xv(j, k) - 360 * Int(xv(j, k) / 360)
                                            If nrAsp < 6 Then
                                                If tt(j, k) > 180 Then tt(j, k) = Math.Sign(nrAsp - 0.5) * (360 - tt(j, k))
                                                If uu(j, k) > 180 Then uu(j, k) = Math.Sign(nrAsp - 0.5) * (360 - uu(j, k))
                                            ElseIf Math.Abs(uu(j, k) - tt(j, k)) > 60 Then
                                                Continue For
                                            End If
                                        Else
                                            tt(j, k) = xy(j, k) : uu(j, k) = xv(j, k)
                                        End If
                                        If nrAsp > 0 And Math.Sign(uu(j, k) - 30 * nrAsp) = Math.Sign(tt(j, k) - 30 * nrAsp) Then Continue For
                                        If nrAsp = 0 And (Not Math.Sign(uu(j, k)) = Math.Sign(tt(j, k)) And Math.Abs(uu(j, k) - tt(j, k)) > 60 Or
                                            Math.Sign(uu(j, k)) = Math.Sign(tt(j, k)) And Math.Abs(uu(j, k) - tt(j, k)) < 60) Then Continue For
                                        If cykl = 4 Then
                                            zet = 15 - (wd - 30) * (lx = 1)
                                            zet = zet * Math.Abs(uu(j, k) - 30 * nrAsp) / (Math.Abs(uu(j, k) - 30 * nrAsp) + Math.Abs(tt(j, k) - 30 * nrAsp))
                                            zet = 1 - 15 * (lx = 1) + Int(zet) : h1 = Int(zet + 15 * (lx = 1))
                                            If y = 1582 And m = 10 And lx = 16 Then zet = 1 + Int(zet / 3) : If zet > 4 Then zet = 15
                                        ElseIf cykl > 4 Then
                                            h1 = 1
                                        End If
                                        ' Cusp hits use lpe columns 18..29, and n1 = 1 makes
                                        ' TranKolejnyAspekt store the target as house + 17.
                                        lpe(h1, k + 17) += 1
                                        If lpe(h1, k + 17) > jy(h1) Then jy(h1) = lpe(h1, k + 17)
                                        n1 = 1
                                        TranKolejnyAspekt(j, k, nrAsp)
                                    End If
                                Next
                            End If
                        End If
                    Next j
                Next nrAsp
                If licz > 0 Then
                    ' bu records that some step had a hit. Each bucket is printed by rank, so
                    ' every target's first hit comes before any second one. The loops stop once
                    ' lic reaches licz.
                    bu = True : If licz > liczmax Then liczmax = licz
                    If cykl = 4 Then
                        ' h2 is the number of buckets: the days in the half-month, 1 for daily
                        ' steps, 24 for hourly steps.
                        h2 = 15 - (wd - 30) * (lx = 1)
                    ElseIf cykl = 5 Then
                        h2 = 1
                    ElseIf cykl = 6 Then
                        h2 = 24
                    End If
                    For h1 As Short = 1 To h2
                        For nr As Short = 1 To jy(h1)
                            For poz As Short = 1 To ha(h1)
                                If tu(h1, poz) = nr Then
                                    ' j, l, k and n1 are fields read by TranKolumnaAspekt, so they
                                    ' are set here before each call.
                                    j = av(h1, poz) : l = ay(h1, poz) : k = gr(h1, poz) : lic += 1 : byl = 1 : n1 = lde(h1, poz)
                                    If n1 = 1 And Not bezdomA = "t" Then
                                        ' When descriptions are on, a cusp conjunction writes a
                                        ' DOMY record through tranInter with k temporarily 7, then
                                        ' k returns to 0.
                                        If opistran And ezak And k = 0 Then Print(FileNum, "DOMY,") : k = 7 : tranInter(h1) : k = 0
                                        If Not bezdomA = "t" Then
                                            If nr = 1 Then TranKolumnaData(h1)
                                            TranKolumnaAspekt()
                                        End If
                                    ElseIf n1 = 0 Then
                                        ' ASPEKTY records are written for body hits, except
                                        ' targets 13 and 14 when bezdomA is "t".
                                        If opistran And ezak And k < 7 And Not ((l - 17 * Int((l - 1) / 17) = 13 Or l - 17 * Int((l - 1) / 17) = 14) And bezdomA = "t") Then Print(FileNum, "ASPEKTY,") : tranInter(h1)
                                        ' The date label is set only on rank 1 of a bucket.
                                        If nr = 1 Then TranKolumnaData(h1)
                                        TranKolumnaAspekt()
                                    End If
                                End If
                            Next
                            wyraz = Nothing : If byl = 1 Then byl = 0
                            If lic = licz Then Exit For
                        Next
                        If lic = licz Then Exit For
                    Next
                End If
                ' This step's distances become the previous ones for the next step.
                For i As Short = 1 To 17
                    If pewu(i) And s(i) < 1000 Then
                        For j As Short = 1 To 17 : u(i, j) = t(i, j) : Next
                        For j As Short = 1 To 12 : xv(i, j) = xy(i, j) : Next
                    End If
                Next i
                ' The rows buffered during the step are flushed to the grid at its end.
                licz = 0 : lic = 0 : datybiezInfo() : frmAstrolog.mnuCzas.Text = databiez : frmAstrolog.menuForm.Refresh()
                TranTabelka()
            Next krok
            ' Restores s from the natal positions.
            For i As Short = 1 To 17 : s(i) = sA(i) : Next
            ' Transit and progression description files are closed and handed to tranPliki. The
            ' solar file is only closed.
            If (opistran And lw = "t" Or opisprog And lw = "o") And ezak Then
                frmAstrolog.mnuCzas.Text = "generowanie opisów interpretacyjnych" : frmAstrolog.menuForm.Refresh()
                If FileNum > 0 Then FileClose(FileNum) : FileNum = 0
                tranPliki() : frmAstrolog.mnuCzas.Text = Nothing : frmAstrolog.menuForm.Refresh()
            ElseIf opissolar And lw = "s" And ezak And FileNum > 0 Then
                FileClose(FileNum) : FileNum = 0
            End If
            etra = 2 : hName("Arial") : hSize(9)
            If Not bu Then
                wyraz = "brak aspektu" : etra = 2 : partra = "brak"
            End If
        End If
        ' The Interpretuj menu shows only when krok equals bb + 1, the value a For loop leaves
        ' after its last step.
        frmAstrolog.mnuInterpretuj.Visible = opistran And lw = "t" And ezak And krok = bb + 1
        odkryj = "tranzyty" : konty = 0 : gFlag = 0 : wloz = False : partra = "koniec"
        frmAstrolog.Opacity = 1 : frmAstrolog.menuForm.Enabled = True : Cursor = Cursors.Default : dgvTabela.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Appends one hit to bucket h1, using the fields h1 and n1 set by the caller. l is the target
    ''' index and k the aspect number. tu gets the rank, which is that target's current lpe count;
    ''' cusps are stored as house + 17, so house 5 gives 22.
    ''' </summary>
    Private Sub TranKolejnyAspekt(ByVal j As Short, ByVal l As Short, ByVal k As Short)
        ha(h1) += 1 : av(h1, ha(h1)) = j : ay(h1, ha(h1)) = l + 17 * n1 : gr(h1, ha(h1)) = k
        lde(h1, ha(h1)) = n1
        If n1 = 0 Then
            tu(h1, ha(h1)) = lpe(h1, l - 17 * Int((l - 1) / 17))
        Else
            tu(h1, ha(h1)) = lpe(h1, l + 17)
        End If
        licz += 1
    End Sub
    ''' <summary>
    ''' Places the current hit (fields j, l, k, n1) into the 27-wide row buffer. If the date label
    ''' differs from the one the buffer started with, TranTabelka flushes the buffer first.
    ''' </summary>
    Private Sub TranKolumnaAspekt()
        Dim wa As Short = 0
        If kolasp(0) = Nothing Then
            kolasp(0) = wyraz0
        ElseIf Not kolasp(0) = wyraz0 Then
            TranTabelka()
        End If
        wyraz = Nothing
        ' A body with ka(j) > 0 gets a quote prefix. Hits from the shifted passes (l above 17 with
        ' n1 = 0) get the zasp value as prefix instead.
        If ka(j) > 0 And (l < 18 Or l > 17 And n1 = 1) Then
            wyraz = """"
        ElseIf l > 17 And n1 = 0 Then
            wyraz = wyraz & Trim(Str(zasp(wh, j, l - 17 * Int((l - 1) / 17), k + 1)))
        End If
        ' Cusp targets arrive as house + 17, so wa is house + 15 (house 5 gives 20).
        If n1 = 1 Then
            wa = l - 2
            ja(wa) += 1
            If ja(wa) > kolnum Then kolnum = ja(wa)
        Else
            ' Body targets map to their own index as column, except 13 goes to 16, 14 to 25, and
            ' 15..17 shift by 2 to 17..19.
            wa = l - 17 * Int((l - 1) / 17) - 3 * (l - 17 * Int((l - 1) / 17) = 13) - 11 * (l - 17 * Int((l - 1) / 17) = 14) + 2 * (l - 17 * Int((l - 1) / 17) > 14)
            ja(wa) += 1
            If ja(wa) > kolnum Then kolnum = ja(wa)
        End If
        wyraz = wyraz & Mid(pla4, j, 1) & Mid(kk4, k + 1, 1)
        ' ja(wa) is the row within the block, so the cell is wa + 27 * (row - 1). kolnum keeps the
        ' deepest column.
        kolasp(wa + 27 * (ja(wa) - 1)) = wyraz
        ' Conjunctions are light yellow, aspects 1, 2 and 4 light green, and the rest light red.
        If k = 0 Then
            kolkol(wa + 27 * (ja(wa) - 1)) = Color.FromArgb(255, 255, 128)
        ElseIf k = 1 Or k = 2 Or k = 4 Then
            kolkol(wa + 27 * (ja(wa) - 1)) = Color.FromArgb(128, 255, 128)
        Else
            kolkol(wa + 27 * (ja(wa) - 1)) = Color.FromArgb(255, 128, 128)
        End If
    End Sub
    ''' <summary>
    ''' Sets the date label wyraz0 only when the day or hour changes. It also sets datunia, the
    ''' group key TranTabelka uses to add heading rows.
    ''' </summary>
    Private Sub TranKolumnaData(ByVal h1 As Short)
        If cykl = 4 And Not dzien = h1 - 15 * (lx = 1) Then
            ' The day is h1, or h1 + 15 in a second half. Right(…, Len - 1) drops the leading
            ' space Str puts before a positive number, and ng holds two-character entries at 2 * n
            ' + 1.
            wyraz0 = Microsoft.VisualBasic.Right(Str(h1 - 15 * (lx = 1)), Len(Str(h1 - 15 * (lx = 1))) - 1) & "." & Mid(ng, 2 * mes + 1, 2)
            dzien = h1 - 15 * (lx = 1)
        ElseIf cykl = 5 And Not dzien = des Then
            SprawdzDzienTygodnia(des, mes, ys)
            ' dtyg holds one letter per weekday, indexed by dt, and dt = 5 gets a "t" appended.
            wyraz0 = Microsoft.VisualBasic.Right(Str(des), Len(Str(des)) - 1) & " " & Mid(dtyg, dt + 1, 1)
            If dt = 5 Then wyraz0 = wyraz0 & "t"
            dzien = des
        ElseIf cykl = 6 And Not g = gs Then
            wyraz0 = Mid(ng, 2 * gs + 1, 2) & " h"
        End If
        If cykl = 4 Then
            datunia = ys.ToString
        ElseIf cykl = 5 Then
            datunia = mes.ToString
        ElseIf cykl = 6 Then
            datunia = des.ToString
        End If
    End Sub
    ''' <summary>
    ''' Writes the buffered rows to dgvTabela. For multi-period ranges (rw &gt; 2), a grey heading
    ''' row is added whenever datunia differs from wpis, the last key written.
    ''' </summary>
    Private Sub TranTabelka()
        Dim v, w, v0, w0 As Short, g0 As Byte
        If rw > 2 And (wpis = Nothing Or kolnum > 0 And Not wpis = datunia) Then
            wyraz1 = Nothing
            If cykl = 4 Then
                wyraz1 = ys.ToString
            ElseIf cykl = 5 Then
                ' rzymskie holds numerals in 4-character slots, so mes = 3 gives Mid(…, 9, 4),
                ' which trims to "III".
                wyraz1 = Trim(Mid(rzymskie, 4 * mes - 3, 4)) & Str(ys)
            ElseIf cykl = 6 Then
                wyraz1 = Mid(nd, 2 * des + 1, 2) & "." & Mid(ng, 2 * mes + 1, 2)
            End If
            If wiersznum = 0 Or wiersznum > 0 And Not datunia = wpis Then
                dgvTabela.Rows.Add(wyraz1, "   ", "   ", "   ", "   ", "   ", "   ", "   ", "   ",
                "   ", "   ", "   ", "   ", "   ", "   ", "   ", " ", "   ", "   ", "   ", "   ", "   ", "   ",
                "   ", "   ", "   ", "   ", "   ", "   ")
                dgvTabela.Rows(wiersznum).DefaultCellStyle.BackColor = Color.FromArgb(224, 224, 224)
                wiersznum += 1 : wpis = datunia
            End If
        End If
        ' wypełnij stays False while rows are added, so dgvTabela_Resize leaves row heights alone
        ' during the fill.
        wypełnij = False
        For v = 1 To kolnum
            For w = 1 To 27
                If kolasp(27 * (v - 1) + w) = Nothing Then kolasp(27 * (v - 1) + w) = "   "
            Next
            ' Only the first row of a block shows the date label.
            If v > 1 Then kolasp(0) = " "
            dgvTabela.Rows.Add(kolasp(0), kolasp(27 * (v - 1) + 1), kolasp(27 * (v - 1) + 2), kolasp(27 * (v - 1) + 3), kolasp(27 * (v - 1) + 4),
            kolasp(27 * (v - 1) + 5), kolasp(27 * (v - 1) + 6), kolasp(27 * (v - 1) + 7), kolasp(27 * (v - 1) + 8), kolasp(27 * (v - 1) + 9),
            kolasp(27 * (v - 1) + 10), kolasp(27 * (v - 1) + 11), kolasp(27 * (v - 1) + 12), kolasp(27 * (v - 1) + 13), kolasp(27 * (v - 1) + 14),
            kolasp(27 * (v - 1) + 15), " ", kolasp(27 * (v - 1) + 16), kolasp(27 * (v - 1) + 17), kolasp(27 * (v - 1) + 18), kolasp(27 * (v - 1) + 19),
            kolasp(27 * (v - 1) + 20), kolasp(27 * (v - 1) + 21), kolasp(27 * (v - 1) + 22), kolasp(27 * (v - 1) + 23), kolasp(27 * (v - 1) + 24),
            kolasp(27 * (v - 1) + 25), kolasp(27 * (v - 1) + 26), kolasp(27 * (v - 1) + 27))
            For g0 = 1 To 27
                ' Grid column 16 is a blank separator, so buffer columns above 15 land one cell
                ' further right (g0 = 16 goes to cell 17).
                If Not kolkol(27 * (v - 1) + g0) = Nothing Then dgvTabela.Rows(wiersznum).Cells(g0 - (g0 > 15)).Style.BackColor = kolkol(27 * (v - 1) + g0)
            Next
            If wiersznum = 25 Then dgvTabela.Refresh()
            wiersznum += 1
        Next
        ' Empties the buffer and counters. kolasp(0) keeps the latest label so the next hit can
        ' tell whether the date changed.
        For w0 = 1 To 27 * kolnum : kolkol(w0) = Nothing : kolasp(w0) = Nothing : Next
        For v0 = 1 To 27 : ja(v0) = 0 : Next
        kolnum = 0 : kolasp(0) = wyraz0 : wypełnij = True
    End Sub
End Class
