' Replays a recorded drawing onto a Graphics surface, for the screen or for printing. kopiaFormy
' opens a .prn file of comma-separated records. Each record is a command word followed by a fixed
' list of fields, and each one is redrawn with GDI+ until the end of the file. Module-level flags
' such as drukuj, tlo and wydruk_mono choose the colours, so one file can give a coloured screen
' image or a black-on-white printout. The brushes kolPsz and tlo1 carry over from record to
' record, so a "fill" record depends on the background set by an earlier "clear" or "term" record.
Imports System.Math
Imports System.Drawing.Drawing2D

Partial Module Proced


    ''' <summary>
    ''' Each Case must read exactly as many fields, in the same order, as were written after that
    ''' command word, or every later record is read out of step. A command word that matches no Case
    ''' is skipped, and the next field is then read as a command.
    ''' </summary>
    Public Sub kopiaFormy(ByVal graph As Graphics)
        Dim cechafor, naz As String
        Dim kolR, kolG, kolB As Byte
        Dim x1, y1, x2, y2 As Single
        Dim kr As Byte
        Dim kolor As System.Drawing.Pen
        Dim poz, naz1, linetxt As String
        Dim prost As Rectangle
        Dim imageFile As Bitmap
        Dim czyjest As Boolean
        Dim kolPsz, tlo1 As System.Drawing.Brush
        Dim poz1, poz2 As Single
        cechafor = ""
        linetxt = ""
        poz = "0"
        czyjest = False
        ' kolPsz starts as Navy, and "fill" uses it to hollow its sector until a "clear" or "term"
        ' record resets it from tlo. tlo1 starts as LightSalmon, and "fill" keeps it when the
        ' sector index lies outside 1 to 12.
        kolPsz = Brushes.Navy
        tlo1 = Brushes.LightSalmon

        ' No FileClose runs at the end of this Sub, so a handle left open by the previous call is
        ' closed here and its number reused. Only the first call asks FreeFile for a new number.
        If druknum1 > 0 Then FileClose(druknum1) Else druknum1 = FreeFile()

        If drukuj = True Or kopiaAkt = 0 Then
            ' CShort(True) is -1, so each offset picks between two values. When printing, the
            ' shift is 18 if Not orient and lw = "v" hold (-56 + 74), otherwise 74, with 96 down.
            ' On screen with copy 0 the shift is 5 or 68 across and none down. Other copies keep
            ' the current transform.
            If drukuj = True Then graph.TranslateTransform(CShort(Not orient And lw = "v") * 56 + 18 + 56, 96) Else If kopiaAkt = 0 And Not (lw = "v" Or grafik) Then graph.TranslateTransform(CShort(orient And Not drukuj And Not (lw = "@" Or okresowe = "t" Or horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or (lw = "m" And sortuj))) * 63 + 5 + 63, 0)

            FileOpen(druknum1, Application.StartupPath & "\druk0.prn", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        Else
            ' Other copies shown on screen are read from druk plus the copy number, for example
            ' druk3.prn for kopiaAkt = 3.
            FileOpen(druknum1, Application.StartupPath & "\druk" & kopiaAkt & ".prn", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
        End If

        ' The body runs once before EOF is tested, so the file must hold at least one complete
        ' record.
        Do
            Input(druknum1, cechafor)
            Select Case cechafor
                Case "line"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, y2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, kr)

                    ' When printing, a white stroke, a tlo of 0 or monochrome output all become
                    ' black, so nothing disappears on white paper. On screen the stored colour is
                    ' used, and kr gives the pen width.
                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then kolor = New Pen(Color.Black, kr) Else kolor = New Pen(Color.FromArgb(kolR, kolG, kolB), kr)
                    kolor.DashStyle = Drawing2D.DashStyle.Solid
                    graph.DrawLine(kolor, x1, y1, x2, y2)
                    kolor.Dispose()
                ' "lindot" and "linprzer" read the same eight fields as "line" and differ only in
                ' pen style: dotted and dashed.
                Case "lindot"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, y2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, kr)

                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then kolor = New Pen(Color.Black, kr) Else kolor = New Pen(Color.FromArgb(kolR, kolG, kolB), kr)
                    kolor.DashStyle = Drawing2D.DashStyle.Dot
                    graph.DrawLine(kolor, x1, y1, x2, y2)
                    kolor.Dispose()
                Case "linprzer"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, y2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, kr)

                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then kolor = New Pen(Color.Black, kr) Else kolor = New Pen(Color.FromArgb(kolR, kolG, kolB), kr)
                    kolor.DashStyle = Drawing2D.DashStyle.Dash
                    graph.DrawLine(kolor, x1, y1, x2, y2)
                    kolor.Dispose()
                Case "prostokatpelny"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, y2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)

                    ' Filled rectangles use the same test but turn white instead of black, so a
                    ' printed filled area stays blank paper. No width field is read for this
                    ' record.
                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then barwa = Color.White Else barwa = Color.FromArgb(kolR, kolG, kolB)

                    ' x1, y1 is used as the top-left corner. The absolute differences make the
                    ' size positive even when the second corner lies above or left of the first.
                    graph.FillRectangle(New SolidBrush(barwa), New Rectangle(x1, y1, Abs(x2 - x1), Abs(y2 - y1)))
                Case "prostokatpusty"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, y2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, kr)

                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then kolor = New Pen(Color.Black, kr) Else kolor = New Pen(Color.FromArgb(kolR, kolG, kolB), kr)
                    graph.DrawRectangle(kolor, New Rectangle(x1, y1, Abs(x2 - x1), Abs(y2 - y1)))
                    kolor.Dispose()
                Case "okrag"
                    ' x2 is the radius here, and the extra field y2, read after the width, selects
                    ' a shift of the whole circle.
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, kr)
                    Input(druknum1, y2)

                    ' Besides the black substitution, printing turns pure yellow into orange and
                    ' pure cyan into navy.
                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then kolor = New Pen(Color.Black, kr) Else If drukuj And kolR = 255 And kolG = 255 And kolB = 0 Then kolor = New Pen(Color.Orange, kr) Else If drukuj And kolR = 0 And kolG = 255 And kolB = 255 Then kolor = New Pen(Color.Navy, kr) Else kolor = New Pen(Color.FromArgb(kolR, kolG, kolB), kr)

                    ' The circle is centred on x1 + 7, y1 + 11 with radius x2. A mode of 3 moves
                    ' it 600 right and a mode of 2 moves it 462 down. Example: x1 = 100, y1 = 50,
                    ' x2 = 20, y2 = 3 gives a 40 by 40 box at 687, 41.
                    graph.DrawEllipse(kolor, x1 + 7 - CShort(y2 = 3) * 600 - x2, y1 + 11 - CShort(y2 = 2) * 462 - x2, 2 * x2, 2 * x2)
                    kolor.Dispose()
                Case "obraz"
                    Input(druknum1, sciezka)
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    imageFile = New Bitmap(sciezka)
                    ' x2 scales the image's own pixel size. The bitmap is loaded from sciezka for
                    ' each record and released right after drawing.
                    graph.DrawImage(imageFile, x1, y1, imageFile.Width * x2, imageFile.Height * x2)
                    imageFile.Dispose()
                Case "fill"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, kolG)
                    Input(druknum1, kr)
                    Input(druknum1, poz1)
                    Input(druknum1, poz2)
                    ' The fields are the centre, outer radius x2, sector number kolG, ring
                    ' thickness kr, a base angle poz1, and a shift poz2 counted in 30-degree
                    ' steps.
                    prost = New Rectangle(x1 + 7 - x2, y1 + 11 - x2, 2 * x2, 2 * x2)

                    ' And binds tighter than Or, so the test is tlo = 0 or monochrome printing.
                    ' Sector colours repeat every four: light salmon, light yellow, light green,
                    ' light sky blue.
                    If tlo = 0 Or drukuj And wydruk_mono Then
                        tlo1 = Brushes.White
                    Else
                        If kolG = 1 Then tlo1 = Brushes.LightSalmon
                        If kolG = 2 Then tlo1 = New SolidBrush(Color.FromArgb(255, 255, 128))
                        If kolG = 3 Then tlo1 = Brushes.LightGreen
                        If kolG = 4 Then tlo1 = Brushes.LightSkyBlue
                        If kolG = 5 Then tlo1 = Brushes.LightSalmon
                        If kolG = 6 Then tlo1 = New SolidBrush(Color.FromArgb(255, 255, 128))
                        If kolG = 7 Then tlo1 = Brushes.LightGreen
                        If kolG = 8 Then tlo1 = Brushes.LightSkyBlue
                        If kolG = 9 Then tlo1 = Brushes.LightSalmon
                        If kolG = 10 Then tlo1 = New SolidBrush(Color.FromArgb(255, 255, 128))
                        If kolG = 11 Then tlo1 = Brushes.LightGreen
                        If kolG = 12 Then tlo1 = Brushes.LightSkyBlue
                    End If

                    ' The start angle steps back 30 degrees per sector number and forward 30 per
                    ' poz2. For kolG = 5, poz1 = 180, poz2 = 0, the sector spans 30 degrees
                    ' starting at 60.
                    graph.FillPie(tlo1, prost, poz1 - (kolG - 1) * 30 + poz2 * 30, 30)
                    ' Shrinking the radius by kr and repainting the same sector with the
                    ' background leaves a coloured ring kr wide. With tlo of 0 or 1 nothing is
                    ' repainted and the whole sector stays filled.
                    x2 -= kr
                    prost = New Rectangle(x1 + 7 - x2, y1 + 11 - x2, 2 * x2, 2 * x2)
                    If tlo > 1 Then graph.FillPie(kolPsz, prost, poz1 - (kolG - 1) * 30 + poz2 * 30, 30)
                Case "pie"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, kolG)
                    prost = New Rectangle(x1 + 7 - x2, y1 + 11 - x2, 2 * x2, 2 * x2)
                    ' Draws a grey 30-degree sector whose start moves back 30 degrees per step of
                    ' kolG, so kolG = 2 starts at 120.
                    graph.FillPie(Brushes.Gainsboro, prost, 180 - 30 * kolG, 30)
                Case "clear"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    prost = New Rectangle(x1 + 7 - x2, y1 + 11 - x2, 2 * x2, 2 * x2)

                    ' The brush chosen here stays in kolPsz for later "fill" records in this call.
                    ' A tlo above 6 keeps the previous brush.
                    If drukuj Then
                        kolPsz = Brushes.White
                    Else
                        If tlo < 2 Then kolPsz = Brushes.White
                        If tlo = 2 Then kolPsz = Brushes.LightSteelBlue
                        If tlo = 3 Then kolPsz = Brushes.Navy
                        If tlo = 4 Then kolPsz = Brushes.Silver
                        If tlo = 5 Then kolPsz = Brushes.DimGray
                        If tlo = 6 Then kolPsz = Brushes.Black
                    End If

                    graph.FillPie(kolPsz, prost, 0, 360)
                Case "term"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, y2)
                    Input(druknum1, poz1)
                    Input(druknum1, poz2)
                    prost = New Rectangle(x1 + 7 - y2, y1 + 11 - y2, 2 * y2, 2 * y2)
                    ik = 0 'suma poprzednich krotnych

                    ' Each of the 60 segments takes a one-character colour code from term2 or
                    ' term4 and a two-character width in degrees from term1 or term3.
                    For ii As Short = 1 To 60
                        If terEgip Then ik2 = Mid(term2, ii, 1) Else ik2 = Mid(term4, ii, 1)
                        If drukuj And (tlo = 0 Or wydruk_mono) Then
                            tlo1 = Brushes.White
                        Else
                            If ik2 = 1 Then tlo1 = Brushes.DarkOrange
                            If ik2 = 2 Then tlo1 = Brushes.LimeGreen
                            If ik2 = 3 Then tlo1 = Brushes.Red
                            If ik2 = 4 Then tlo1 = Brushes.MediumBlue
                            If ik2 = 5 Then tlo1 = Brushes.DarkViolet
                        End If

                        If terEgip Then ik1 = Mid(term1, 2 * ii - 1, 2) Else ik1 = Mid(term3, 2 * ii - 1, 2)
                        ' Because ik is a running total, each pie ends where the previous one
                        ' began. With widths 6 and 8 and poz2 = 0, the first covers poz1 - 6 to
                        ' poz1 and the second covers poz1 - 14 to poz1 - 6.
                        ik = ik + ik1
                        ' In monochrome or tlo-0 printing, each segment becomes a 0.1-degree black
                        ' wedge at its edge, which marks the boundaries instead of colouring the
                        ' areas.
                        If drukuj And (tlo = 0 Or wydruk_mono) Then graph.FillPie(Brushes.Black, prost, poz1 - ik - poz2 * 30, 0.1) Else graph.FillPie(tlo1, prost, poz1 - ik - poz2 * 30, ik1)
                    Next

                    For ii As Short = 1 To 20
                        ' The whole test is negated. A point is drawn unless its display flag is
                        ' off, and points 12, 13, 19 and 20 are also skipped when bezdom1 is "t".
                        ' An s1 value of 1000 or more is never drawn.
                        If (Not wysCer And ii = 6 Or Not wysEri And ii = 12 Or bezdom1 = "t" And (ii = 12 Or ii = 13 Or ii = 19 Or ii = 20) Or Not wysCzK And ii = 16 Or Not wysChi And ii = 17 Or Not wysVtx And ii = 19 Or Not wysPkt And ii = 20) = False Then
                            If s1(ii) < 1000 Then
                                ' The dot is placed at the centre minus the Fnx result and plus
                                ' the Fny result for angle 90 - xx1(1) + s1(ii), then moved by the
                                ' same 7, 11 shift used for the circles.
                                mx = x1 - Fnx(231.1340206185567, 90 - xx1(1) + s1(ii))
                                ny = y1 + Fny(231.1340206185567, 90 - xx1(1) + s1(ii))
                                If drukuj And (tlo = 0 Or wydruk_mono) Then graph.DrawEllipse(New Pen(Color.Black, 2), CInt(mx + 7 - 1), CInt(ny + 11 - 1), 2, 2) Else graph.DrawEllipse(New Pen(Color.White, 2), CInt(mx + 7 - 1), CInt(ny + 11 - 1), 2, 2)
                            End If
                        End If
                    Next

                    ' Unless kolZyw is set, the middle of the wheel is covered with the background
                    ' colour chosen as in "clear". The radius is o1Old when lupa is set and o1
                    ' otherwise.
                    If kolZyw = False Then
                        If lupa Then prost = New Rectangle(x1 + 7 - o1Old, y1 + 11 - o1Old, 2 * o1Old, 2 * o1Old) Else prost = New Rectangle(x1 + 7 - o1, y1 + 11 - o1, 2 * o1, 2 * o1)
                        If drukuj Then
                            kolPsz = Brushes.White
                        Else
                            If tlo < 2 Then kolPsz = Brushes.White
                            If tlo = 2 Then kolPsz = Brushes.LightSteelBlue
                            If tlo = 3 Then kolPsz = Brushes.Navy
                            If tlo = 4 Then kolPsz = Brushes.Silver
                            If tlo = 5 Then kolPsz = Brushes.DimGray
                            If tlo = 6 Then kolPsz = Brushes.Black
                        End If
                        graph.FillPie(kolPsz, prost, 0, 360)
                    End If
                Case "gumka"
                    Input(druknum1, x1)
                    Input(druknum1, y1)
                    Input(druknum1, x2)
                    Input(druknum1, y2)
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, kr)

                    ' The erasing line is white on paper or when tlo is below 2. It keeps the
                    ' stored colour only on darker screen backgrounds.
                    If drukuj Or tlo < 2 Then kolor = New Pen(Color.White, kr) Else kolor = New Pen(Color.FromArgb(kolR, kolG, kolB), kr)

                    graph.DrawLine(kolor, x1, y1, x2, y2)
                    kolor.Dispose()
                Case "print"
                    Input(druknum1, linetxt)
                    Input(druknum1, fontName)
                    Input(druknum1, fontSize)
                    Input(druknum1, poz)
                    ' Any style code other than 0, 1, 2 or 4 leaves fontStyl as an earlier record
                    ' set it.
                    If poz = "0" Then fontStyl = FontStyle.Regular Else If poz = "1" Then fontStyl = FontStyle.Bold Else If poz = "2" Then fontStyl = FontStyle.Italic Else If poz = "4" Then fontStyl = FontStyle.Underline
                    Input(druknum1, kolR)
                    Input(druknum1, kolG)
                    Input(druknum1, kolB)
                    Input(druknum1, fnhpos)
                    Input(druknum1, fnhcsrlin)

                    ' Input treats a bare comma as the end of a field, so text is stored with
                    ' codes in its place. For fonts whose names begin with Astrolog, a whole field
                    ' of "pr", "cu" or "sp" becomes a comma, a double quote or a space.
                    If Left(fontName, 8) = "Astrolog" Then
                        If linetxt = "pr" Then linetxt = ","
                        If linetxt = "cu" Then linetxt = Chr(34)
                        If linetxt = "sp" Then linetxt = " "
                    Else
                        naz = Nothing
                        ' For other fonts, each backquote becomes a comma and each tilde becomes a
                        ' space, one character at a time.
                        For x As Int32 = 1 To Len(linetxt)
                            naz1 = Mid(linetxt, x, 1)
                            If naz1 = "`" Then naz = naz & "," Else If naz1 = "~" Then naz = naz & " " Else naz = naz & naz1
                        Next
                        linetxt = naz
                    End If

                    ' When printing with an Astrolog font, pure yellow becomes orange and pure
                    ' cyan becomes navy, as for circles.
                    If drukuj And (Color.FromArgb(kolR, kolG, kolB) = Color.FromArgb(255, 255, 255) Or tlo = 0 Or wydruk_mono) Then barwa = Color.Black Else If drukuj And Left(fontName, 8) = "Astrolog" And kolR = 255 And kolG = 255 And kolB = 0 Then barwa = Color.Orange Else If drukuj And Left(fontName, 8) = "Astrolog" And kolR = 0 And kolG = 255 And kolB = 255 Then barwa = Color.Navy Else barwa = Color.FromArgb(kolR, kolG, kolB)

                    ' fnhpos and fnhcsrlin give the top-left point of the text. The font and brush
                    ' are released after each record.
                    Using czcionka As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                        graph.DrawString(linetxt, czcionka, pedzel, New PointF(fnhpos, fnhcsrlin))
                    End Using

            End Select
        Loop Until EOF(druknum1)

    End Sub
End Module
