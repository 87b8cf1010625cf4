' Searches stepwise over jd for the moment a signed separation rsol crosses zero, and builds a
' midpoint chart from two stored charts A and B. konpznak updates the shared state: the phase r2,
' the trend rspl and the near-zone flag epas. konpskok reads that state to choose the next step
' det, shrinking it, reversing across the crossing, and finally interpolating jd when r2 reaches
' 5. kontakt averages the positions of A and B into s, fixes which arc each midpoint uses, derives
' lc and the house settings, then calls the house routines.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Module Proced
    Public Sub konpskok()
        Dim detPoprzednie As Integer
        detPoprzednie = det
        If r2 = 0 Then
            If epas = 1 Then
                If Abs(rsol) < pb(k) Then
                    det = ebad
                Else
                    Dim detproporc As Integer
                    ' rsol/(rsol-r1) is the fraction of the last step still needed to reach zero;
                    ' for example, rsol=2 and r1=6 give -0.5 times st.
                    detproporc = st * rsol / (rsol - r1) * Sign(det)
                    Dim detróżn As Integer
                    detróżn = st * sf * Abs(rsol) * Sign(det) / 2
                    ' The smaller of the interpolated and distance-based steps is used, and it is
                    ' then capped at st*sf.
                    If Abs(detproporc) < Abs(detróżn) Then
                        det = detproporc
                    Else
                        det = detróżn
                    End If
                    If Abs(det) > st * sf Then det = st * sf * Sign(det)
                End If
            Else
                det = st * sf * Abs(rsol) * Sign(det)
                If Abs(det) > st * sf Then det = st * sf * Sign(det)
            End If
            ' Forces the step's direction to ebad while keeping its size; for example, det=-5 with
            ' ebad=1 gives 5, and det=1 with ebad=-1 gives -1.
            If Sign(det) <> ebad Then
                If Abs(det) < 2 Then
                    det = ebad
                Else
                    det = Abs(det) * ebad
                End If
            End If
        ElseIf r2 = 1 Then
            ' A crossing was seen during a coarse step, so the search backs up one unit against
            ' the saved step der.
            det = -Sign(der)
        ElseIf r2 = 2 Then
            det = -Sign(det) * 1440 * rsol / (rsol - r1)
            r2 = 3
        ElseIf r2 = 3 Then
            det = -Sign(det) * rspl
        ElseIf r2 = 4 Then
            If (bw = "anelek" Or horoskop = "horarna") And aw = "4" And nr = 0 Then janek = Sign(det) * Sign(rsol)
            r2 = 5
            ' Moves jd back by the interpolated fraction of one unit step, divided by 1440, and
            ' marks the search done.
            jd = jd - Sign(det) * rsol / (rsol - r1) / 1440
        End If
        ' A zero step would stall the search, so before completion it falls back to the trend
        ' rspl, opposite the previous step.
        If det = 0 And r2 < 5 Then
            If rspl <> 0 Then det = -Sign(detPoprzednie) * rspl
        End If
    End Sub

    Sub konpznak()
        If Sign(rsol) <> enp Then
            enp = Sign(rsol)
            ' A jump of 180 or more counts as wrap-around, not a real crossing. The phase goes
            ' from 0 to 1 (saving det in der), or straight to 2 at unit step; 1 to 2 and 3 to 4
            ' happen only at unit steps.
            If Abs(rsol - r1) < 180 And zm = 0 Then
                If r2 = 0 Then
                    der = det
                    r2 = 1
                    If Abs(det) = 1 Then r2 = 2
                ElseIf r2 = 1 And Abs(det) = 1 Then
                    r2 = 2
                ElseIf r2 = 3 And Abs(det) = 1 Then
                    r2 = 4
                End If
            End If
        End If

        ' rspl is 1 when rsol moves away from zero or changes sign, -1 when it approaches zero,
        ' and 0 otherwise.
        If Abs(rsol) > Abs(r1) And Sign(rsol) = Sign(r1) Then
            rspl = 1
        ElseIf Abs(rsol) < Abs(r1) And Sign(rsol) = Sign(r1) Then
            rspl = -1
        ElseIf Sign(rsol) <> Sign(r1) Then
            rspl = 1
        Else
            rspl = 0
        End If

        If Abs(rsol) < a(k) Or (k < 3 And Abs(rsol) < pb(k)) Then
            epas = 1
        Else
            ' Leaving the near zone without a sign change resets esol and r2, which restarts the
            ' coarse search.
            If epas = 1 AndAlso Sign(rsol) = Sign(r1) Then
                esol = 0
                r2 = 0
            End If
            epas = 0
        End If
    End Sub

    Sub kontakt(ByVal graph As Graphics)
        Dim i As Integer, d As Double
        Dim k As Integer, z As Double
        hlocate(30, 1)
        For i = 1 To 17
            k = 0 : ka(i) = 0
            If i = 6 And Not wysCer Or i = 12 And Not wysEri Or i = 16 And Not wysCzK Or i = 17 And Not wysChi Then
            ElseIf (i = 6 Or i = 11 Or i = 12 Or i = 17) And (yyA < -1 Or yyA >= 2500 Or yyB < -1 Or yyB >= 2500) Then
                s(i) = 1000
            Else
                If horoskop = "wektor" Then
                    d = Abs(sA(i) - s(i))
                    s(i) = (sA(i) + s(i)) / 2
                Else
                    d = Abs(sA(i) - sB(i))
                    s(i) = (sA(i) + sB(i)) / 2
                End If
                ' Modes 1 and 4 mark pairs 150 to 210 apart with ka=3, except bodies 13 and 14.
                ' Modes 2 and 3 flip the midpoint depending on which chart is earlier.
                If (bw = "1" Or bw = "4") And (d > 150 And d < 210 And (i < 13 Or i > 14)) Then
                    ka(i) = 3
                ElseIf bw = "2" And (jdA < jdB And sB(i) < sA(i) Or jdB < jdA And sA(i) < sB(i)) Then
                    k = 1
                ElseIf bw = "3" And (jdA < jdB And sB(i) > sA(i) Or jdB < jdA And sA(i) > sB(i)) Then
                    k = 1
                End If
                ' Adding 180 and reducing into 0..360 picks the other midpoint; for example, 350
                ' and 10 average to 180 with d=340, which gives 0.
                If (bw = "1" Or bw = "4") And d > 180 Or k = 1 Then s(i) = s(i) + 180 - 360 * Int((s(i) + 180) / 360)
                w(i) = s(i)
            End If
        Next i
        ' s(3) and s(4) are flipped to the opposite point when they lie, with wrap, more than 28
        ' or 47 from s(1).
        If Abs(s(3) - s(1)) > 28 And Abs(s(3) - s(1)) < 332 Then s(3) = s(3) + 180 - 360 * Int((s(3) + 180) / 360)
        If Abs(s(4) - s(1)) > 47 And Abs(s(4) - s(1)) < 313 Then s(4) = s(4) + 180 - 360 * Int((s(4) + 180) / 360)
        s(18) = s(15) + 180 - 360 * Int((s(15) + 180) / 360)
        If horoskop = "wektor" Then
            ekl = (eA + ekl) / 2
        Else
            ekl = (eA + eB) / 2
        End If
        d = s(14)
        ' Multiples of 90 skip Tan, which is unbounded there. Otherwise Atan's -90..90 result is
        ' moved into d's quadrant and reduced to 0..360.
        If d = 90 * Int(d / 90) Then
            z = d
        Else
            z = Atan(Tan(d * q) * Cos(ekl * q)) / q
            If Int(d / 90) = 1 Or Int(d / 90) = 2 Then z = z + 180
            z = z - 360 * Int(z / 360)
        End If
        lc = z
        If sysd <> sdA And sdA = sdB Then sd = sdA
        ' Either chart having t wins; otherwise a value shared by both charts is kept, else n is
        ' used.
        If bezdomA = "t" Or bezdomB = "t" Then
            bezdom = "t"
        ElseIf bezdomA <> "t" And bezdomB <> "t" And bezdomA = bezdomB Then
            bezdom = bezdomA
        Else
            bezdom = "n"
        End If
        domy("")
        drukujDomy(1, graph)
        If Abs(s(13) - x(1)) > 90 And Abs(s(13) - x(1)) < 270 Then
            s(13) = s(13) + 180 - 360 * Int((s(13) + 180) / 360)
            s(19) = s(19) + 180 - 360 * Int((s(19) + 180) / 360)
        End If
        s(14) = x(10)
        If wysPkt Then
            ' The offset of s(1) past s(13) picks the formula when dn is 45; the result is then
            ' reduced to 0..360.
            s(20) = s(1) - s(13) - 360 * Int((s(1) - s(13)) / 360)
            If dn = 45 And s(20) > 0 And s(20) < 180 Then
                s(20) = s(13) + s(1) - s(2)
            Else
                s(20) = s(13) + s(2) - s(1)
            End If
            s(20) = s(20) - 360 * Int(s(20) / 360)
        End If
    End Sub
End Module
