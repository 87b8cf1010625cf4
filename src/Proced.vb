' Scans days one at a time and files Julian-date values into the shared elc and eld arrays, then
' separately tests two angular positions for the "Huśtawka" label. badajHoryzont starts from the
' day before d1bior. For each day it runs godzplan, loads g and f from one pair of globals, and
' calls badg, badd, datajul, gdwa and uni, which leave a value in jd. That value is sorted against
' j1bior, jpocz, j2bior, j3bior and jd3, with jk as the running count. The walk stops at jd3 or
' when ha90 is set.
Imports System.Math

Partial Module Proced

    Public Sub badajHoryzont()
        Dim dj = 0.0
        Dim dj2 = 0.0
        Dim dj3 = 0.0
        Dim d1, m1, r1 As Integer
        Dim colwa As Double
        ' The loop saves the date in d1, m1 and r1 first, so the next day can be rebuilt from it
        ' after the calls below change the global date.
        d = d1bior - 1
        m = m1bior
        y = y1bior
        Do
            d1 = d
            m1 = m
            r1 = y
            ' Clears the shared inputs before godzplan so no value from the previous day carries
            ' over.
            g = 0
            f = 0
            skd = 0
            sc = "0"
            godzplan(graph)
            If ha90 Then Exit Do
            g = gw
            f = fw
            badg()
            badd()
            datajul()
            gdwa()
            uni()
            ' colwa keeps the jd produced from gw and fw, because jd is overwritten further on.
            colwa = jd
            If bw = "Leonowe" Then
                If horoskop <> "Leondoby" Then
                    If colwa < j1bior Then
                    ElseIf colwa < jd3 Then
                        jk += 1
                        ' Entries less than half a day apart are merged: with elc(1)=2460000.0 and
                        ' colwa=2460000.3 the gap is 0.3, so jk drops back and nothing is stored.
                        If jk > 1 And colwa - elc(jk - 1) < 0.5 Then jk -= 1 Else elc(jk) = colwa
                    End If
                Else
                    d1 = d
                    m1 = m
                    r1 = y
                    ' Values before j1bior only overwrite slot 0.
                    If colwa < j1bior Then
                        elc(0) = colwa
                    ElseIf colwa < jpocz Then
                        jk += 1
                        elc(jk) = colwa
                    ElseIf colwa < j2bior Then
                        jk += 1
                        If li = 0 Then li = jk
                        If jk = 1 Then
                            jd = j1bior
                            ' dj, dj2 and dj3 make each boundary (j1bior, j2bior, j3bior) be
                            ' inserted once, just before the first day found past it; li keeps the
                            ' first index after jpocz.
                            If dj = 0 Then
                                elc(jk) = j1bior
                                dj = j1bior
                                jk += 1
                            Else
                                elc(jk) = colwa
                            End If
                            lk = jk
                        End If
                        elc(jk) = colwa
                    ElseIf colwa < j3bior Then
                        jk += 1
                        If li = 0 Then li = jk
                        jd = j2bior
                        If dj2 = 0 Then
                            elc(jk) = j2bior
                            dj2 = j2bior
                            jk += 1
                        End If
                        elc(jk) = colwa
                        If lk1 = 0 Then lk1 = jk
                    ElseIf colwa < jd3 Then
                        jk += 1
                        If li = 0 Then li = jk
                        jd = j3bior
                        If dj3 = 0 Then
                            elc(jk) = j3bior
                            dj3 = j3bior
                            jk += 1
                        End If
                        elc(jk) = colwa
                        If lk2 = 0 Then lk2 = jk
                    Else
                        Exit Do
                    End If

                End If
            Else
                '============Przypadek Byk-Bliźnię
                g = gz
                f = fz
                badg()
                badd()
                datajul()
                gdwa()
                uni()
                Dim colda As Double
                colda = jd
                If colwa < colda Then
                    If colwa <= j1bior And colda > j1bior Then
                        'istnieje przypadek Byk-Bliźnię
                        jk = 1
                        elc(jk) = j1bior
                        If colda < jd3 Then
                            eld(jk) = colda
                        Else
                            eld(jk) = jd3
                        End If
                    ElseIf colwa > j1bior And colwa <= jd3 Then
                        jk += 1
                        ' A pair within half a day of the previous one on either side is dropped,
                        ' but it still fills the previous slot when eld(jk-1) is zero.
                        If jk > 1 And (colwa - elc(jk - 1) < 0.5 Or colda - eld(jk - 1) < 0.5) Then
                            jk -= 1
                            If eld(jk - 1) = 0 Then
                                elc(jk) = colwa
                                If colda < jd3 Then eld(jk) = colda Else eld(jk) = jd3
                            End If
                        Else
                            elc(jk) = colwa
                            If colda < jd3 Then eld(jk) = colda Else eld(jk) = jd3
                        End If
                    End If
                ElseIf colwa >= j1bior And colda < j1bior And colwa < jd3 Then
                    'istnieje przypadek Nieb-Ręk
                    jk = 1
                    elc(jk) = colwa
                ElseIf colda > j1bior And colwa > j1bior Then
                    'Wspólny okres dla Byk-Bliźnię i Nieb-Ręk
                    jk += 1
                    If colda - eld(jk - 1) > 0.5 Then 'skasowanie wsp. okresu
                        eld(jk - 1) = colda
                        If colwa < jd3 And colwa - elc(jk - 1) > 0.5 Then elc(jk) = colwa Else jk -= 1
                    ElseIf eld(jk - 1) > 0 Then 'kres.dla Byk-Bliźnię skasowany
                        eld(jk - 1) = colda
                        If colwa < jd3 And colwa - elc(jk - 1) > 0.5 Then elc(jk) = colwa Else jk -= 1
                    Else 'kres.dla Nieb-Ręk skasowany
                        jk -= 1
                    End If
                    eld(jk) = j1bior + 1
                ElseIf colwa < j1bior And colda < j1bior Then
                    elc(0) = colwa : eld(0) = colda
                End If
            End If
            ' The scan ends only after a value at or past jd3 has been filed.
            If colwa >= jd3 Then Exit Do
            d = d1 + 1 : m = m1 : y = r1
            badd()
        Loop
    End Sub

    Public Sub badajHustawke()
        Dim zm As Double
        zm = Abs(s1(c(l1)) - s1(c(k2)))
        ' Brings the difference into the range 0 to under 360.
        zm = zm - 360 * Int(zm / 360)
        Dim zm2 As Double
        zm2 = 360 - (smax1 + zm + smax2)
        ' Example: s1 values 100 and 30 give zm=70; with smax1=smax2=100, zm2=360-270=90, so both
        ' tests pass and wyraz is set. Otherwise wyraz is left unchanged.
        If zm2 <= 90 And zm <= 90 Then wyraz = "Huśtawka"
    End Sub

End Module
