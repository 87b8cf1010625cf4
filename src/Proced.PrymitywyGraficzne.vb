' Draws the chart's primitives with GDI+: ring segments, shaded pie sectors, solid, dashed and
' dotted lines, points, icons and bitmaps. Text position, font and pen state are set through
' shared module variables. Each drawing routine maps logical coordinates to pixels by adding fixed
' offsets that depend on AktForm, then multiplies by skalaX/skalaY when lupka is set. When
' druknum1 > 0 and the guard flags allow it, most routines also append a comma-separated record of
' the call to file number druknum1. The color routine hForeColor replaces the shared pen pisak,
' which hline later rebuilds from barwa and grubosc.
Option Explicit On
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Partial Module Proced

    ''' <summary>
    ''' Kept between calls so hIkona can dispose the previous icon before loading a new one.
    ''' </summary>
    Dim ikona As Icon
    ''' <summary>
    ''' Created once and reused for segments 2, 6 and 10, because no stock brush gives this pale
    ''' yellow.
    ''' </summary>
    Dim zoltyPedzel As New SolidBrush(Color.FromArgb(255, 255, 128))

    ''' <summary>
    ''' Fills one 30-degree segment of a ring whose outer radius is o and whose inner radius is o -
    ''' grubosc. The whole sector is painted first, then the inner disc is painted again with
    ''' kolorPedzla, which leaves a band grubosc wide.
    ''' </summary>
    Public Sub hfillKolko(ByVal o As Integer, ByVal i As Integer, ByVal grubosc As Integer,
          ByVal graph As Graphics)
        Dim pedzel As Brush = Brushes.Red, x As Single, y As Single
        Dim r As Integer = o, rr As Integer = o - grubosc, x1 As Short
        ' xd is a module-level variable, so the value set here stays visible to other code after
        ' the call. Int floors toward negative infinity. For example, 100 gives xd = 100 - 30*3 =
        ' 10 and x1 = 3 - 7 = -4.
        If typ > 1 Then
            xd = xx2(1) - 30 * Int(xx2(1) / 30)
            x1 = Int(xx2(1) / 30) - 7
        Else
            xd = xx1(1) - 30 * Int(xx1(1) / 30)
            x1 = Int(xx1(1) / 30) - 7
        End If
        ' Wraps x1 into 0..11 even when it is negative. For example, -4 - 12*Int(-4/12) = -4 + 12
        ' = 8, so the start angle for i=1 becomes 10 + 240 = 250.
        x1 = Int(x1 - 12 * Int(x1 / 12))
        Dim rect0 As Rectangle
        ' Under magnification the centre is scaled on each axis, but the radius uses skalaX only,
        ' so the segment stays circular.
        If lupka Then
            x = (m0 + 7) * skalaX
            y = (n0 + 11) * skalaY
            r = r * skalaX
            rect0 = New Rectangle(x - r, y - r, 2 * r, 2 * r)
        Else
            rect0 = New Rectangle(m0 + 7 - r, n0 + 11 - r, 2 * r, 2 * r)
        End If

        ' With VB precedence this reads tlo = 0 Or (drukuj And orient And wydruk_mono). Otherwise
        ' the fill colour cycles through four tints every four segments, and any i outside 1..12
        ' keeps red.
        If tlo = 0 Or drukuj And orient And wydruk_mono Then
            pedzel = Brushes.White
        ElseIf i = 1 Then
            pedzel = Brushes.LightSalmon
        ElseIf i = 2 Then
            pedzel = zoltyPedzel
        ElseIf i = 3 Then
            pedzel = Brushes.LightGreen
        ElseIf i = 4 Then
            pedzel = Brushes.LightSkyBlue
        ElseIf i = 5 Then
            pedzel = Brushes.LightSalmon
        ElseIf i = 6 Then
            pedzel = zoltyPedzel
        ElseIf i = 7 Then
            pedzel = Brushes.LightGreen
        ElseIf i = 8 Then
            pedzel = Brushes.LightSkyBlue
        ElseIf i = 9 Then
            pedzel = Brushes.LightSalmon
        ElseIf i = 10 Then
            pedzel = zoltyPedzel
        ElseIf i = 11 Then
            pedzel = Brushes.LightGreen
        ElseIf i = 12 Then
            pedzel = Brushes.LightSkyBlue
        End If

        graph.FillPie(pedzel, rect0, xd - 30 * (i - 1) + 30 * x1, 30)

        If lupka Then
            x = (m0 + 7) * skalaX
            y = (n0 + 11) * skalaY
            rr = rr * skalaX
            rect0 = New Rectangle(x - rr, y - rr, 2 * rr, 2 * rr)
        Else
            rect0 = New Rectangle(m0 + 7 - rr, n0 + 11 - rr, 2 * rr, 2 * rr)
        End If

        'pozostał ciągły druk
        graph.FillPie(kolorPedzla, rect0, xd - 30 * (i - 1) + 30 * x1, 30)
        ' CShort(True) is -1, so subtracting bmtx * CShort(cond) adds bmtx when the condition
        ' holds. The record stores the raw inputs rather than pixel positions.
        If odkryj <> "ciagly" And _
            druknum1 > 0 And Not drukuj And Not lupa And
            Not (lw = "v" And blokujMysze = "klik") And
            Not ((horoskop = "sfera") And grafik Or
                     horoskop = "pomoc" Or lupka) Then
            Print(druknum1, "fill," +
                  Str(m0 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                  Str(n0 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                  Str(o) + "," +
                  Str(i) + "," +
                  Str(grubosc) + "," +
                  Str(xd) + "," +
                  Str(x1) + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Shades one 30-degree sector of a disc of radius o. GDI+ measures angles clockwise from the
    ''' positive x axis, so domprof = 1 starts at 150 and domprof = 4 starts at 60.
    ''' </summary>
    Public Sub hfillPie(ByVal o As Single,
                         ByVal graph As Graphics)
        'kreśli pola domów astrologicznych za pomocą wypełnienia koła, parzysta litera w nazwie kolora, to ta, której nie widać
        Dim x As Single, y As Single, rect As Rectangle
        rect = Nothing
        If lupka Then
            x = (m0 + 7) * skalaX
            y = (n0 + 11) * skalaY
            o = o * skalaX
            rect = New Rectangle(x - o, y - o, 2 * o, 2 * o)
        Else
            rect = New Rectangle(m0 + 7 - o, n0 + 11 - o, 2 * o, 2 * o)
        End If
        graph.FillPie(Brushes.Gainsboro, rect,
                        180 - 30 * domprof, 30)

        'pozostał ciągły druk
        If odkryj <> "ciagly" And
                druknum1 > 0 And Not drukuj And Not lupa And
                Not (lw = "v" And blokujMysze = "klik") And
                Not (((horoskop = "sfera") And grafik) Or
                            horoskop = "pomoc" Or lupka) Then
            Print(druknum1, "pie," +
                      Str(m0 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                      Str(n0 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                      Str(o) + "," +
                      Str(domprof) + vbNewLine)
        End If
    End Sub

    'statyczne 

    Public Sub hForeColor(ByVal param1 As Byte)
        ' The value from QBColor keeps red in its low byte, so the highest of the three extracted
        ' bytes goes into the blue slot. For example, kol = 255 gives R1 = 0, G1 = 0, B1 = 255 and
        ' a pen that is pure red.
        Dim R1, G1, B1 As Integer, kol As Long = QBColor(param1)
        R1 = Int(kol / 65536) : G1 = Int((kol - R1 * 65536) / 256)
        B1 = Int(kol - R1 * 65536 - G1 * 256)
        pisak = New Pen(Color.FromArgb(255, B1, G1, R1), grubosc)
        kredka(param1)
    End Sub

    ''' <summary>
    ''' hBold, hItalic and hUnder each overwrite fontStyl rather than combining styles, so only the
    ''' last call takes effect.
    ''' </summary>
    Public Sub hBold(ByVal param As Boolean)
        If param = True Then fontStyl = FontStyle.Bold Else fontStyl = FontStyle.Regular
    End Sub

    Public Sub hIkona(ByVal x0 As Integer, ByVal y0 As Integer, ByVal z0 As Integer,
                        ByVal graph As Graphics)
        ' The icon is reloaded from the application folder on every call. The previous handle is
        ' released first so repeated calls do not accumulate icons.
        If ikona IsNot Nothing Then ikona.Dispose()
        ikona = New System.Drawing.Icon(Application.StartupPath & "\Astrolog.ico")
        Dim rect As New Rectangle(x0, y0, z0, z0)
        graph.DrawIcon(ikona, rect)
    End Sub

    Public Sub hItalic(ByVal param As Boolean)
        If param = True Then fontStyl = FontStyle.Italic Else fontStyl = FontStyle.Regular
    End Sub

    ''' <summary>
    ''' Converts a text row and column into pixels, with 7 px per column and 5.5 px per row, plus
    ''' one row. For example, with AktForm=1, row 10 and column 5 give (35, 60.5). Forms 2 and 4
    ''' shift by 84 rows; forms 3 and 4 shift by 600 px (form 4 only when trans is False).
    ''' </summary>
    Public Sub hlocate(ByVal y0 As Double, ByVal x0 As Double)  'y-wiersz, x-kolumna

        If AktForm = 1 Then
            fnhpos = x0 * 7
            fnhcsrlin = y0 * 5.5 + 5.5
        ElseIf AktForm = 2 Then
            fnhpos = x0 * 7
            fnhcsrlin = (y0 + 84) * 5.5 + 5.5
        ElseIf AktForm = 3 Then
            fnhpos = x0 * 7 + 600
            fnhcsrlin = y0 * 5.5 + 5.5
        ElseIf AktForm = 4 Then
            fnhpos = x0 * 7 - 600 * CShort(trans = False)
            fnhcsrlin = (y0 - 84) * 5.5 + 5.5
        End If
        ' Undoes the offsets, since 12/0.14 equals 600/7, so kolumna and wiersz recover the
        ' logical cell before magnification is applied. For form 4 this holds only when trans is
        ' False.
        kolumna = fnhpos / 7 + 12 / 0.14 * CShort(AktForm > 2)
        wiersz = fnhcsrlin / 5.5 - 1 + 84 * CShort(AktForm = 2) - 84 * CShort(AktForm = 4)
        If lupka Then
            fnhpos = fnhpos * skalaX
            fnhcsrlin = fnhcsrlin * skalaY

        End If

    End Sub

    Public Sub hName(ByVal param As String)
        fontName = param
    End Sub

    ''' <summary>
    ''' Marks a point as two quarter-unit diagonal strokes. Going through hline gives the point the
    ''' same offsets, pen and file record as a line.
    ''' </summary>
    Public Sub hpset(ByVal par1 As Double, ByVal par2 As Double, ByVal graph As Graphics)

        hline(par1, par2, par1 + 0.25, par2 + 0.25, graph)
        hline(par1, par2, par1 - 0.25, par2 - 0.25, graph)

    End Sub

    ''' <summary>
    ''' The font size is scaled by skalaF, the same factor hline applies to pen width.
    ''' </summary>
    Public Sub hSize(ByVal param As Single)
        If lupka Then
            fontSize = param * skalaF
        Else
            fontSize = param
        End If
    End Sub

    Public Sub hTransparent(ByVal param As Boolean)
        If param = True Then frm1.ForeColor = Color.Transparent _
        Else frm1.ForeColor = atrament
    End Sub

    Public Sub hUnder(ByVal param As Boolean)
        If param = True Then fontStyl = FontStyle.Underline Else fontStyl = FontStyle.Regular
    End Sub

    ''' <summary>
    ''' Does the same coordinate mapping as hline but with a dashed pen, and forces black when kolor
    ''' is 0. The new pen replaces pisak, so a later hline overwrites it.
    ''' </summary>
    Public Sub hlinprzer(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double,
                     ByVal graph As Graphics)
        Dim x1, y1, x2, y2 As Single

        If kolor = 0 Then barwa = Color.Black
        x1 = m1 : x2 = m2 : y1 = n1 : y2 = n2
        ' Because CShort(True) is -1, forms 3 and 4 add 600 to x. Form 2 moves y down by 462.5 and
        ' form 4 moves it up by 462.5.
        x1 = x1 + 7 - 600 * CShort(AktForm > 2) : x2 = x2 + 7 - 600 * CShort(AktForm > 2)

        If AktForm = 1 Or AktForm = 3 Then
            y1 = y1 + 11 : y2 = y2 + 11
        ElseIf AktForm = 2 Then
            y1 = y1 + 462.5 + 11 : y2 = y2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            y1 = y1 - 462.5 + 11 : y2 = y2 - 462.5 + 11
        End If

        If lupka Then
            x1 = x1 * skalaX : x2 = x2 * skalaX
            y1 = y1 * skalaY : y2 = y2 * skalaY

        End If

        pisak = New Pen(barwa, grubosc)
        pisak.DashStyle = Drawing2D.DashStyle.Dash
        graph.DrawLine(pisak, x1, y1, x2, y2)
        If odkryj <> "ciagly" And
            druknum1 > 0 And Not drukuj And Not lupa And
                Not (((horoskop = "sfera") And grafik) Or
                          horoskop = "pomoc") Then
            Print(druknum1, "linprzer," +
                    Str(x1 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y1 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(x2 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y2 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(barwa.R) + "," + Str(barwa.G) + "," + Str(barwa.B) + "," +
                    Str(grubosc) + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' The dotted counterpart of hlinprzer. Its record is written without checking odkryj or the
    ''' blokujMysze state.
    ''' </summary>
    Public Sub hlindot(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double,
                       ByVal graph As Graphics)
        Dim x1, y1, x2, y2 As Single

        If kolor = 0 Then barwa = Color.Black
        x1 = m1 : x2 = m2 : y1 = n1 : y2 = n2
        x1 = x1 + 7 - 600 * CShort(AktForm > 2) : x2 = x2 + 7 - 600 * CShort(AktForm > 2)

        If AktForm = 1 Or AktForm = 3 Then
            y1 = y1 + 11 : y2 = y2 + 11
        ElseIf AktForm = 2 Then
            y1 = y1 + 462.5 + 11 : y2 = y2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            y1 = y1 - 462.5 + 11 : y2 = y2 - 462.5 + 11
        End If

        If lupka Then
            x1 = x1 * skalaX : x2 = x2 * skalaX
            y1 = y1 * skalaY : y2 = y2 * skalaY

        End If

        pisak = New Pen(barwa, grubosc)
        pisak.DashStyle = Drawing2D.DashStyle.Dot
        graph.DrawLine(pisak, x1, y1, x2, y2)

        If druknum1 > 0 And Not drukuj And Not lupa And
            Not ((((horoskop = "sfera") And grafik) Or
                      horoskop = "pomoc")) Then
            Print(druknum1, "lindot," +
                    Str(x1 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y1 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(x2 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y2 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(barwa.R) + "," + Str(barwa.G) + "," + Str(barwa.B) + "," +
                    Str(grubosc) + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Maps both endpoints with the per-form offsets and optional magnification, then draws with a
    ''' pen of width grubosc * skalaF built from barwa. The record holds the mapped pixel
    ''' coordinates, not the inputs.
    ''' </summary>
    Public Sub hline(ByVal m1 As Double, ByVal n1 As Double, ByVal m2 As Double, ByVal n2 As Double,
                     ByVal graph As Graphics)
        Dim x1, y1, x2, y2 As Single
        x1 = m1 : x2 = m2 : y1 = n1 : y2 = n2
        x1 = x1 + 7 - 600 * CShort(AktForm > 2) : x2 = x2 + 7 - 600 * CShort(AktForm > 2)
        If AktForm = 1 Or AktForm = 3 Then
            y1 = y1 + 11 : y2 = y2 + 11
        ElseIf AktForm = 2 Then
            y1 = y1 + 462.5 + 11 : y2 = y2 + 462.5 + 11
        ElseIf AktForm = 4 Then
            y1 = y1 - 462.5 + 11 : y2 = y2 - 462.5 + 11
        End If
        If lupka Then
            x1 = x1 * skalaX : x2 = x2 * skalaX
            y1 = y1 * skalaY : y2 = y2 * skalaY
        End If

        ' pisak is shared, so the previous pen, which may come from hForeColor or this routine, is
        ' disposed before being replaced.
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New Pen(barwa, grubosc * skalaF)
        graph.DrawLine(pisak, x1, y1, x2, y2)
        If odkryj <> "ciagly" And
            druknum1 > 0 And Not drukuj And Not lupa And
                Not (lw = "v" And blokujMysze = "klik") And
                Not ((((horoskop = "sfera") And grafik) Or
                          horoskop = "pomoc")) Then
            Print(druknum1, "line," +
                    Str(x1 - bmtx * CShort(lw = "v" And jestastro Or orient Or orient And Not drukuj)) + "," +
                    Str(y1 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(x2 - bmtx * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(y2 - bmty * CShort(lw = "v" And jestastro Or orient And Not drukuj)) + "," +
                    Str(barwa.R) + "," + Str(barwa.G) + "," + Str(barwa.B) + "," +
                    Str(grubosc) + vbNewLine)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same row/column-to-pixel mapping as hlocate, but only for form 3 adds 600
    ''' unconditionally. The bitmap is drawn at its own size multiplied by z0, which is also
    ''' multiplied by skalaX under magnification.
    ''' </summary>
    Public Sub hObraz(ByVal sciezka As String, ByVal y0 As Single, ByVal x0 As Single, ByVal z0 As Single, _
                 ByVal graph As Graphics)

        'x-kolumna, y-wiersz'
        If AktForm = 1 Then
            fnhpos = x0 * 7
            fnhcsrlin = y0 * 5.5 + 5.5
        ElseIf AktForm = 2 Then
            fnhpos = x0 * 7
            fnhcsrlin = (y0 + 84) * 5.5 + 5.5
        ElseIf AktForm = 3 Then
            fnhpos = x0 * 7 + 600
            fnhcsrlin = y0 * 5.5 + 5.5
        ElseIf AktForm = 4 Then
            fnhpos = x0 * 7 - 600 * CShort(trans = False)
            fnhcsrlin = (y0 - 84) * 5.5 + 5.5
        End If

        If lupka Then
            fnhpos = fnhpos * skalaX
            fnhcsrlin = fnhcsrlin * skalaY
            zet0 = z0 * skalaX
        Else
            zet0 = z0
        End If

        ' The Using block releases the bitmap file right after drawing, so the image is loaded
        ' again from sciezka on each call.
        Using image As New System.Drawing.Bitmap(sciezka)
            graph.DrawImage(image, fnhpos, fnhcsrlin, image.Width * CSng(zet0), image.Height * CSng(zet0))
        End Using

        'pozostał ciągły druk
        If druknum1 > 0 And Not drukuj And Not lupa And
                                       Not (horoskop = "pomoc") Then
            ' The record keeps the unscaled z0 together with the pixel position, which may already
            ' be magnified.
            Print(druknum1, "obraz," & sciezka & "," &
                Str(fnhpos - bmtx * CShort(orient Or orient And Not drukuj)) & "," &
                Str(fnhcsrlin - bmty * CShort(orient And Not drukuj)) & "," & Str(z0) & vbNewLine)
        End If
    End Sub

End Module
