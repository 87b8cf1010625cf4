' Computes the twelve house cusps into x(1) to x(12) as degrees in the range 0 to 360, using the
' house system named by sd. Unless parametr is "anelek", it first takes the lw = "w" shortcut or
' runs the bezdom checks and calls ObliczAscendent. Each branch then fills cusps 2, 3, 11 and 12,
' or every cusp for the Asc/MC styles. A shared tail sets cusps 4 to 9 opposite the ones already
' computed, and the Znak label subtracts aya from all twelve when ved is set.
Imports System.Math
Imports WindowsApplication.Proced

Partial Module Proced


    ''' <summary>
    ''' With parametr = "anelek" the early checks and the ObliczAscendent call are skipped, so
    ''' division starts from whatever x, lc and bm already hold.
    ''' </summary>
    Public Sub domy(ByVal parametr As String)
        Dim k As Byte
        'Jeżeli nie wyliczamy domów, to wychodzimy bez dokonywania obliczeń.
        If parametr = "anelek" Then
        Else
            ' Cusps step back 30 degrees from omd, so omd = 10 gives x(2) = 340 and x(3) = 310;
            ' the jump to Znak skips the mirroring tail.
            If lw = "w" Then
                x(1) = omd
                For k = 2 To 12
                    x(k) = x(1) - 30 * (k - 1)
                    ' Subtracting 360 times the floor wraps into 0 to 360, so -20 becomes -20 +
                    ' 360 = 340.
                    x(k) -= 360 * Int(x(k) / 360)
                Next
                s(13) = x(1)
                s(14) = x(10)
                ' s(13) and s(14) are shifted here because the Znak loop only adjusts x(1) to
                ' x(12).
                If ved Then
                    s(13) -= aya
                    s(13) -= 360 * Int(s(13) / 360)
                    s(14) -= aya
                    s(14) -= 360 * Int(s(14) / 360)
                End If
                bezdom = "n"
                GoTo Znak
            End If
            If bezdom = "t" Then Exit Sub
            ObliczAscendent()
            If bezdom = "h" Or lw = "e" Then Exit Sub
            ' In this case the routine stores x(czas) in spl and stops before any house division.
            If lw = "t" And grafik And cykl = 6 Then spl = x(czas) : Exit Sub
        End If
        'Algorytm obliczeniowy zależnie od wybranego sposobu dzielenia domów.
        If sd = "Bez domów" Then
            Exit Sub
        ElseIf sd = "Placidus" Then
            ' doliczPlacidusa is called once per cusp 11, 12, 2 and 3, with i, y1, b3, b4 and fd
            ' set freshly before each call, so their order must be kept.
            i = 11
            y1 = lc + 30 - 360 * Int((lc + 30) / 360)
            b3 = 0
            b4 = -1
            fd = 3
            doliczPlacidusa()
            i = 12
            y1 = lc + 60 - 360 * Int((lc + 60) / 360)
            b3 = 0
            b4 = -1
            fd = 1.5
            doliczPlacidusa()
            i = 2
            y1 = lc + 120 - 360 * Int((lc + 120) / 360)
            b3 = 180
            b4 = 1
            fd = 1.5
            doliczPlacidusa()
            i = 3
            y1 = lc + 150 - 360 * Int((lc + 150) / 360)
            b3 = 180
            b4 = 1
            fd = 3
            doliczPlacidusa()
        ElseIf sd = "Alcabitius" Then
            Dim ia As Double
            Dim iy As Double
            ' CShort(True) is -1, so a negative difference gains 360; for example x(1) = 10 and
            ' x(10) = 280 give ia = 90 and iy = 90, then x(2) = 40, x(3) = 70, x(11) = 310 and
            ' x(12) = 340.
            ia = (x(1) - x(10) - 360 * CShort(x(1) - x(10) < 0))
            iy = 180 - ia
            x(2) = x(1) + iy / 3 - 360 * Int((x(1) + iy / 3) / 360)
            x(3) = x(2) + iy / 3 - 360 * Int((x(2) + iy / 3) / 360)
            x(11) = x(10) + ia / 3 - 360 * Int((x(10) + ia / 3) / 360)
            x(12) = x(11) + ia / 3 - 360 * Int((x(11) + ia / 3) / 360)
        ElseIf sd = "Koch" Then
            x1 = Sin(x(10) * q) * Sin(ekl * q)
            y1 = Atan(x1 / Sqrt(1.0R - x1 * x1)) / q
            x1 = Tan(bm * q) * Tan(y1 * q)
            x1 = Atan(x1 / Sqrt(1.0R - x1 * x1)) / q
            ' The offset x1 is split in thirds around lc, giving the four intermediate cusps that
            ' the loop below converts.
            x(11) = lc - 60 - 2 * x1 / 3
            x(12) = lc - 30 - x1 / 3
            x(2) = lc + 30 + x1 / 3
            x(3) = lc + 60 + 2 * x1 / 3
            For k = 1 To 4
                ' k = 1, 2, 3 and 4 map to i = 2, 3, 11 and 12, because CShort(k > 2) is -1 for k
                ' above 2.
                i = CShort(k) + 1 - 7 * CShort(k > 2)
                x(i) -= 360 * Int(x(i) / 360)
                ' If the equator has zero altitude always place above horiz
                z1 = Tan(bm * q) * Tan(ekl * q) + Sin(x(i) * q)
                ' A zero z1 would divide by zero in Atan, so x1 is set to plus or minus 90 from
                ' the sign of -Cos instead.
                If z1 Then
                    x1 = Atan(-Cos(x(i) * q) / z1)
                    x1 -= pi * CShort(z1 < 0)
                    x1 -= pi2 * CShort(Cos(x(i) * q) > 0 And z1 > 0)
                    x1 /= q
                Else
                    x1 = 90 * Sign(-Cos(x(i) * q))
                End If
                z1 = x(i)
                ' The loop sets z1 and x1 before calling wer and then takes y1 as the cusp.
                wer()
                x(i) = y1

            Next


        ElseIf sd = "Campanus" Then
            For k = 1 To 4
                i = CShort(k) + 1 - 7 * CShort(k > 2)
                ' h1 comes out as 120, 150, 30 and 60 for k = 1 to 4.
                h1 = 90 + 30 * k + 150 * CShort(k > 2)
                ' When bm is zero, the Atan form is not used, and x1 is set directly to 270 for
                ' cusps 2 and 3 or 90 for cusps 11 and 12.
                If bm = 0 And i < 4 Then
                    x1 = 270
                ElseIf bm = 0 And i > 10 Then
                    x1 = 90
                ElseIf bm Then
                    x1 = Atan(Cos(h1 * q) / (Sin(h1 * q) * Cos(bm * q)))
                    x1 -= pi * CShort((Sin(h1 * q) * Cos(bm * q)) < 0)
                    x1 -= pi2 * CShort(Cos(h1 * q) < 0 And Sin(h1 * q) * Cos(bm * q) > 0)
                    x1 /= q
                End If
                x1 = lc + 90 - x1
                x1 -= 360 * Int(x1 / 360)
                y1 = Sin(bm * q) * Sin(h1 * q)
                y1 = Atan(y1 / Sqrt(1 - y1 * y1)) / q
                y1 = Atan(Tan(y1 * q) / Cos(x1 * q)) / q
                ' Atan only returns angles between -90 and 90 degrees, so for x1 in the second or
                ' third quadrant 180 is added to put y1 in the correct half of the circle.
                If Int(x1 / 90) = 1 Or Int(x1 / 90) = 2 Then y1 += 180
                y1 -= 360 * Int(y1 / 360)
                x(i) = Atan(Tan(x1 * q) * Cos(y1 * q) / Cos(q * (y1 + ekl))) / q
                If Int((y1 + ekl) / 90) = 1 Or Int((y1 + ekl) / 90) = 2 Then
                    x(i) += 180
                End If
                x(i) -= 360 * Int(x(i) / 360)
            Next
        ElseIf sd = "Regiomontanus" Then
            For k = 1 To 4
                i = CShort(k) + 1 - 7 * CShort(k > 2)
                h1 = 90 + 30 * k + 150 * CShort(k > 2)
                x1 = Atan(Sin(h1 * q) * Tan(bm * q) / Cos(q * (lc + h1))) / q
                ' The same quadrant rule as Campanus applies, and Int(...) = 5 also covers lc + h1
                ' between 450 and 540.
                If Int((lc + h1) / 90) = 1 Or Int((lc + h1) / 90) = 2 Or Int((lc + h1) / 90) = 5 Then x1 += 180
                y1 = Atan(Cos(x1 * q) * Tan(q * (lc + h1)) / Cos(q * (x1 + ekl))) / q
                If Int((x1 + ekl) / 90) = 1 Or Int((x1 + ekl) / 90) = 2 Then y1 += 180
                x(i) = y1 - 360 * Int(y1 / 360)
            Next
        ElseIf sd = "Porfiriusz" Then
            ' The shorter arc from x(10) to x(1) is trisected; for example an arc of 90 gives x1 =
            ' 30, so x(11) and x(12) advance by 30 and cusps 2 and 3 advance by 60 - 30 = 30.
            x1 = Abs(x(1) - x(10))
            If (x1 > 180) Then x1 = 360 - x1
            x1 /= 3
            For k = 11 To 12
                x(k) = x(k - 1) + x1
                x(k) -= 360 * Int(x(k) / 360)
            Next
            x1 = 60 - x1
            For k = 2 To 3
                x(k) = x(k - 1) + x1
                x(k) -= 360 * Int(x(k) / 360)
            Next
        ElseIf sd = "Topocentryczne" Then
            For k = 11 To 12
                ' The first Atan scales Tan(bm) by one third or two thirds per cusp, and the
                ' second uses that result.
                x(k) = Atan((k - 10) * Tan(bm * q) / 3)
                x(k) = Atan(-Cos(q * (lc - 30 * (13 - k))) / (Sin(ekl * q) * Tan(x(k)) + Cos(ekl * q) * Sin(q * (lc - 30 * (13 - k)))))
                x(k) /= q
                x(k) -= 360 * Int(x(k) / 360)
                ' When Atan lands on the wrong side of x(10), 180 is added to flip the cusp to the
                ' opposite point.
                If x(k) < x(10) And Abs(x(k) - x(10)) < 180 Or x(k) > x(10) And Abs(x(k) - x(10)) > 180 Then
                    x(k) += 180
                    x(k) -= 360 * Int(x(k) / 360)
                End If
            Next
            For k = 2 To 3
                x(k) = Atan((4 - k) * Tan(bm * q) / 3)
                x(k) = Atan(-Cos(q * (lc + 30 * (k - 1))) / (Sin(ekl * q) * Tan(x(k)) + Cos(ekl * q) * Sin(q * (lc + 30 * (k - 1)))))
                x(k) /= q
                x(k) -= 360 * Int(x(k) / 360)
                If x(k) < x(1) And Abs(x(k) - x(1)) < 180 Or x(k) > x(1) And Abs(x(k) - x(1)) > 180 Then
                    x(k) += 180
                    x(k) -= 360 * Int(x(k) / 360)
                End If
            Next
        ElseIf Right$(sd, 3) = "Asc" Or Right$(sd, 2) = "MC" Then
            ' Names ending in MC count 30-degree steps from x(10); the other names count from
            ' x(1).
            If Right$(sd, 2) = "MC" Then
                For k = 11 To 12
                    x(k) = x(10) + 30 * (k - 10)
                    x(k) -= 360 * Int(x(k) / 360)
                Next
                For k = 1 To 9
                    x(k) = x(12) + 30 * k
                    x(k) -= 360 * Int(x(k) / 360)
                Next
            Else
                For k = 2 To 12
                    x(k) = x(1) + 30 * (k - 1)
                    x(k) -= 360 * Int(x(k) / 360)
                Next
            End If
        End If
        'W przypadku większości algorytmów, żeby dopełnić owal domów, pola od 4-ego
        'do 9-ego są ustawiane jako przeciwległe do pól 10-ego do 3-ego.
        If Right$(LCase$(sd), 1) <> "c" Then
            For k = 4 To 9         'nie dla equal/whole(C)
                ' The index maps k = 4 to 9 onto 10, 11, 12, 1, 2 and 3, so x(4) = x(10) + 180.
                x(k) = x(CByte(k + 6 - 12 * Int((k + 5) / 12))) + 180
                x(k) -= 360 * Int(x(k) / 360)
            Next
        End If
Znak:
        ' Every cusp loses aya and is wrapped again into 0 to 360.
        If ved Then
            For k = 1 To 12
                x(k) -= aya
                x(k) -= 360 * Int(x(k) / 360)
            Next
        End If
    End Sub


End Module
