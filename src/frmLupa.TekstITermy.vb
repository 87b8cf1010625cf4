' Draws text and a ring of term segments onto a Graphics surface for the magnifier form, using a
' text cursor kept in form fields. lupLocate turns a row and column into pixel coordinates scaled
' by o1. lupPrint draws at that point and moves the cursor right by the measured width, so every
' text routine here works by alternating those two calls with font setters. dpLupa splits a
' longitude held in x1 into sign, degrees, minutes and optionally seconds before printing them.
' drawTermy draws 60 coloured term arcs, marks body positions on the ring and outlines it, while
' getLinie polls gFlag to redraw lines on request.
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

#Region "Auxiliary Subs"

    ''' <summary>
    ''' Prints the longitude in x1 at the cursor and modifies x1 in place; parametr 2 or more prints
    ''' body j's glyph and seconds, parametr 1 prints j as a number, and 0 prints only degrees and
    ''' minutes.
    ''' </summary>
    Private Sub dpLupa(ByVal j As Short, ByVal parametr As Integer, ByVal graph As Graphics)

        ' Int floors, so -10 folds to 350; 395.5 becomes 35.5, giving sign da(j)=2, a(j)=5 and,
        ' with parametr above 1, b(j)=30 and c(j)=0.
        x1 -= 360 * Int(x1 / 360)
        da(j) = Int(x1 / 30) + 1
        x1 -= 30 * (da(j) - 1)
        a(j) = Int(x1)
        If parametr > 1 Then
            y1 = 60 * (x1 - Int(x1))
            b(j) = Int(y1)
            c(j) = Int(60 * (y1 - Int(y1)) + 0.5)
            acd30(j)
        Else
            ' A rounded 60 minutes carries into the degree, and degree 30 rolls into the next sign
            ' only when parametr is not 0, with sign 12 wrapping to 1 (12 + 1 - 12).
            b(j) = Int(60 * (x1 - Int(x1)) + 0.5)
            If b(j) = 60 Then
                b(j) = 0 : a(j) = a(j) + 1
                If a(j) = 30 And parametr <> 0 Then
                    a(j) = 0 : da(j) = da(j) + 1 - 12 * Int(da(j) / 12)
                ElseIf a(j) = 360 Then
                    a(j) = 0
                End If
            End If
        End If
        hSize(wf)

        If parametr > 1 Then
            If drukuj Then
                ' Printing on a plain background, in monochrome, or for index 0 or above 12 uses
                ' black; otherwise indices 1-2 are orange and the rest navy.
                If tlo = 0 Or wydruk_mono Or j = 0 Or j > 12 Then
                    barwa = Color.Black
                ElseIf j < 3 Then
                    barwa = Color.Orange
                Else
                    barwa = Color.Navy
                End If
            Else
                barwa2(j)
            End If

            hName("Astrolog1")
            lupLocate(wiersz + 0.2, kolumna + 0.5)
            ' The glyph is character j of pla; indices 19 and 20 use other fonts unless lw is "v".
            If j < 19 Or lw = "v" Then
                lupPrint(Mid$(pla, j, 1), graph)
            ElseIf j = 19 Then
                hName("Astrolog5")
                lupPrint("$", graph)
            ElseIf j = 20 Then
                hName("Astrolog2")
                hSize(wf - 2)
                lupLocate(wiersz + 0.2, kolumna + 0.2)
                lupPrint("Z", graph)
                lupLocate(wiersz - 0.2, kolumna - 0.2)
                hSize(wf)
            End If
            hName("Arial")
            lupLocate(wiersz - 0.2, kolumna)
            If parametr = 2 Then
                lupLocate(wiersz + 2.2, 20)
            End If
        ElseIf parametr = 1 Then
            barwa = atrament
            hName("Arial")
            ' A True comparison is -1 in VB, so numbers below 10 start at column 2 and two-digit
            ' ones at column 1, aligning them right.
            lupLocate(wiersz, 1 - (j < 10))
            lupPrint(Trim$(j.ToString), graph)
            lupLocate(wiersz, kolumna + 0.5)
            hBold(False)
        End If
        barwa = atrament
        hName("Arial")

        ' ng holds two-character numbers back to back, so value n is read at position 2n+1; the
        ' negative lupLocate nudges after each piece pull the next one left against it.
        lupPrint(Mid$(ng, 2 * a(j) + 1, 2), graph)
        hSize(wf + 2)
        lupLocate(wiersz, kolumna - 0.6)
        lupPrint("°", graph)
        hSize(wf)
        lupLocate(wiersz, kolumna - 0.4)
        lupPrint(Mid$(ng, 2 * b(j) + 1, 2), graph)
        lupLocate(wiersz, kolumna - 0.6)
        hName("Astrolog1")
        lupPrint("@", graph)
        If parametr > 1 Then
            hName("Arial")
            lupLocate(wiersz, kolumna - 0.7)
            lupPrint(Mid$(ng, 2 * c(j) + 1, 2), graph)
            hName("Astrolog1")
            lupLocate(wiersz, kolumna - 0.6)
            lupPrint("V", graph)
            ok = kolumna
            ' For ka(j) of 1 or 2, the letter with code 81+ka(j) (R or S) is printed small after
            ' the seconds; ok keeps the column so the cursor can return next to it.
            If ka(j) > 0 And ka(j) < 3 And horoskop <> "mundoskop" Then
                hSize(wf - 3)
                hName("Arial")
                lupLocate(wiersz + 0.2, kolumna - 0.8)
                kredka(12)
                lupPrint(Chr(81 + ka(j)), graph)
                lupLocate(wiersz - 0.2, kolumna)
                hSize(wf)
            End If
            lupLocate(wiersz, ok + 0.4)
        Else
            lupLocate(wiersz, kolumna - 0.4)
        End If
        hName("Astrolog1")

    End Sub


    ''' <summary>
    ''' Term arcs lie just inside radius o0 around the centre (m0+7, n0+11).
    ''' </summary>
    Private Sub drawTermy(ByVal graph As Graphics)

        Dim kolor As Pen, gr0 As Byte
        Dim kKatu As Short
        Dim cando As Single
        kolor = Pens.Red
        kKatu = 0
        ' Ring thickness grows with o1; gr0 saves it because the marker loop below changes
        ' grubosc.
        grubosc = CByte(0.03367 * o1)
        gr0 = grubosc
        ' xx1(1)=100 gives xd=10, stb=-10 and stq=6-3=3; xx1(1)=300 gives stq -4, folded to 8, and
        ' together these set where the first arc starts.
        xd = xx1(1) - 30 * Int(xx1(1) / 30)
        stb = 90 - xx1(1)
        stq = 6 - Int(xx1(1) / 30)
        stq = Int(stq - 12 * Int(stq / 12))


        Dim kolo_terminow As New Rectangle(m0 + 7 - o0, n0 + 11 - o0, 2 * o0, 2 * o0)
        ' terEgip picks the table pair: term2 or term4 gives one ruler digit per segment for the
        ' colour, term1 or term3 a two-digit length in degrees, and kKatu accumulates those
        ' lengths to place each arc.
        For i As Short = 1 To 60
            If terEgip Then
                j = Mid$(term2, i, 1)
            Else
                j = Mid$(term4, i, 1)
            End If
            If drukuj And (tlo = 0 Or wydruk_mono) Then
                kolor = Pens.Black
            Else
                If j = 1 Then
                    kolor = Pens.DarkOrange
                ElseIf j = 2 Then
                    kolor = Pens.LimeGreen
                ElseIf j = 3 Then
                    kolor = Pens.Red
                ElseIf j = 4 Then
                    kolor = Pens.MediumBlue
                ElseIf j = 5 Then
                    kolor = Pens.DarkViolet
                End If
            End If

            If terEgip Then
                k = CShort(Mid$(term1, 2 * i - 1, 2))
            Else
                k = CShort(Mid$(term3, 2 * i - 1, 2))
            End If
            kKatu += k
            ' The ring is filled with 4*grubosc+1 concentric arcs, each 0.25 smaller in radius and
            ' rounded to integers by Rectangle; for black-and-white print the sweep is 0.05
            ' degree, leaving only boundary ticks.
            For kk As Integer = 1 To 4 * grubosc + 1
                cando = o0 + 0.25 - 0.25 * kk
                kolo_terminow = New Rectangle(m0 + 7 - cando, n0 + 11 - cando, 2 * cando, 2 * cando)
                If drukuj And (tlo = 0 Or wydruk_mono) Then
                    graph.DrawArc(kolor, kolo_terminow, CSng(xd - kKatu - 30 * stq), 0.05!)
                Else
                    graph.DrawArc(kolor, kolo_terminow, CSng(xd - kKatu - 30 * stq), k)
                End If
            Next
        Next

        ' True is -1, so for profections and antiscia the range is 0 to 18 instead of 1 to 20; the
        ' filters skip s1 values of 1000 or more, points turned off by the wys flags or bezdom1,
        ' and in those chart types indices 6, 9-12, 16, 17 and 19.
        For i As Short = 1 + (Strings.Left(horoskop, 6) = "profek" Or (horoskop = "antiscia")) To 20 + 2 * (Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia")
            If s1(i) < 1000 Then
                If Not (wysCer = False And i = 6) Then
                    If Not (wysEri = False And i = 12) Then
                        If Not (bezdom1 = "t" And (i = 12 Or i = 13 Or i = 19 Or i = 20)) Then
                            If Not (wysCzK = False And i = 16) Then
                                If Not (wysChi = False And i = 17) Then
                                    If Not (wysVtx = False And i = 19) Then
                                        If Not (wysPkt = False And i = 20 And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Or (Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And (i = 6 Or i > 8 And i < 13 Or i = 16 Or i = 17 Or i = 19)) Then

                                            ' Markers sit mid-ring at radius o0 - grubosc/2, so
                                            ' grubosc goes back to gr0 after the temporary 2 or
                                            ' later markers would shift.
                                            mx = m0 - fnx(o0 - grubosc / 2, stb + s1(i))
                                            ny = n0 + fny(o0 - grubosc / 2, stb + s1(i))

                                            grubosc = 2

                                            If drukuj And (tlo = 0 Or wydruk_mono) Then
                                                okrag(mx, ny, 1, Color.Black, graph)
                                                okrag(mx, ny, 2, Color.Black, graph)
                                            Else
                                                okrag(mx, ny, 1, Color.White, graph)
                                                okrag(mx, ny, 2, Color.White, graph)
                                            End If
                                            grubosc = gr0
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        Next

        barwa = atrament
        grubosc = 2
        ' Outlines are drawn at radii o0 and o1, and grubosc is left at 1 afterwards.
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o0 = 1)), CSng(m0 + 7 - o0), CSng(n0 + 11 - o0), 2 * o0, 2 * o0)
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o1 = 1)), CSng(m0 + 7 - o1), CSng(n0 + 11 - o1), 2 * o1, 2 * o1)
        grubosc = 1

    End Sub



    ''' <summary>
    ''' Waits while gFlag is 1, calling DoEvents so the form keeps handling input; 0 ends the loop,
    ''' and any other value runs rysujLinie and resets gFlag to 1.
    ''' </summary>
    Private Sub getLinie(ByVal graph As Graphics)
        Dim sft As Integer
        While True
            sft = 1
            While gFlag = 1
                If gFlag <> 1 Then Exit While
                sft = sft + 1
                If sft = 999 Then sft = 1
                Application.DoEvents()
            End While
            If gFlag = 0 Then Exit Sub
            rysujLinie(graph)
            gFlag = 1
        End While
    End Sub




    Private Sub lupLocate(ByVal y0 As Double, ByVal x0 As Double)
        ' Cells are 7 by 5.5 units of wp below a 27-pixel margin, and wp is 1 when o1 is 228, so
        ' row 2, column 3 maps to (21, 38); wiersz and kolumna are recomputed to match the pixel
        ' cursor.
        wp = o1 / 228
        fnhpos = x0 * 7 * wp
        fnhcsrlin = y0 * 5.5 * wp + 27
        wiersz = (fnhcsrlin - 27) / 5.5 / wp
        kolumna = fnhpos / 7 / wp

    End Sub

    Private Sub lupLogo(ByVal graph As Graphics)

        hObraz(Application.StartupPath + "\Astrolog.ico", 2.5, 1.6, 0.1 * wp, graph)
        hName("Arial Narrow") : hSize(4 * wp)
        ' The label row shifts with font size wf, giving 2.55 when wf is 15.
        lupLocate(2.55 + (wf - 15) / wf, 0.5)
        lupPrint("ASTROLOG 4.2", graph)
        hName("Arial") : hSize(wf)

    End Sub


    Private Sub lupPrint(ByVal tekst As String, ByVal graph As Graphics)
        Dim size As SizeF, loc As PointF

        ' An empty string acts as a line break: the cursor returns to column 1 and moves down one
        ' row.
        If Len(tekst) = 0 Then
            loc = New PointF(fnhpos, fnhcsrlin)
            graph.DrawString(vbCrLf, New Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), loc)
            fnhpos = 7 * wp
            fnhcsrlin += 5.5 * wp
        Else
            loc = New PointF(fnhpos, fnhcsrlin)
            graph.DrawString(tekst, New Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), loc)
            ' The cursor advances by the measured width so the next call continues right after
            ' this text.
            size = graph.MeasureString(tekst, New Font(fontName, fontSize, fontStyl))
            fnhpos += size.Width
        End If

        wiersz = (fnhcsrlin - 27) / 5.5 / wp : kolumna = fnhpos / 7 / wp

    End Sub

    Private Sub lupStrefa(ByVal graph As Graphics)

        ' "m" means local time, true or mean by cmp; a non-negative whole sc indexes a fixed-width
        ' name table chosen by unic, so sc 1 reads characters 16-30 of cz; any other value prints
        ' the zone as given.
        If sc = "m" Then
            If cmp Then
                lupPrint("czas miejscowy prawdz.", graph)
            Else
                lupPrint("czas miejscowy średni", graph)
            End If
        ElseIf (Val(sc) > 0 And Int(Val(sc)) = Val(sc)) Or Val(sc) = 0 Then
            If unic = 0 Then
                lupPrint("czas " + Trim$(Mid$(cz, CByte(15 * Val(sc) + 1), 15)) + " efemeryd.", graph)
            Else
                lupPrint("czas " + Trim$(Mid$(czs, CByte(19 * Val(sc) + 1), 19)), graph)
            End If
        Else
            lupPrint("strefa czasowa " + sc, graph)
            If unic = 0 Then lupPrint(" czas efem.", graph)
        End If

    End Sub

    Private Sub lupStrefaPro(ByVal graph As Graphics)

        ' Codes m, 0, 1 and 2 map to fixed labels; any other value prints the SC prefix followed
        ' by sc.
        If scpro = "m" Then
            lupPrint("czas miejscowy", graph)
        ElseIf scpro = "0" Then
            lupPrint("GMT", graph)
        ElseIf scpro = "1" Then
            lupPrint("CŚE", graph)
        ElseIf scpro = "2" Then
            lupPrint("CWE", graph)
        Else
            lupPrint("SC " + sc, graph)
        End If

    End Sub
#End Region

End Class
