' Draws text and rectangles onto a Graphics surface and, when a log file number druknum1 is open
' and several mode flags allow it, writes each drawn item as one comma-separated line to that
' file. Text is placed at a shared cursor (fnhpos, fnhcsrlin) that hprint advances, so successive
' calls continue where the last one stopped. hprint also converts the cursor into grid position
' (kolumna, wiersz). The rectangle routines map their corner coordinates through a per-form offset
' selected by AktForm before drawing, and the recorded coordinates are the mapped ones.
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Module Proced
    Public Sub hprint(tekst As String, graph As Graphics)
        Dim i As Integer
        Dim dl As Byte
        Dim s As String
        Dim tekst1 As String
        Dim rozmiar As SizeF
        Dim czcionka As System.Drawing.Font
        tekst1 = tekst
        czcionka = New System.Drawing.Font(fontName, fontSize, fontStyl, GraphicsUnit.Point)
        ' With an Astrolog font, text is treated as a single symbol: only the first character is
        ' kept, so the loop below runs once.
        If Len(tekst) > 0 And Left(fontName, 8) = "Astrolog" Then 'jako font walosc
            If Len(tekst) > 1 Then tekst = Left(tekst, 1)
            dl = Len(tekst)
            For i = 1 To dl
                tekst1 = Mid(tekst, i, 1)
                If tekst1 = "" Or tekst1 = Chr(13) Or tekst1 = vbNewLine Or tekst1 = vbCrLf Then
                    graph.DrawString(vbCrLf, New Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), New PointF(fnhpos, fnhcsrlin))
                    ' Line height depends on the unscaled font size, e.g. fontSize 10 with skalaF
                    ' 1 gives 10 > 8, so the cursor moves down 15*skalaY; the column returns to
                    ' the left margin at 7*skalaX.
                    If fontSize / skalaF > 8 Then fnhcsrlin = fnhcsrlin + 15 * skalaY Else fnhcsrlin = fnhcsrlin + 13 * skalaY
                    fnhpos = 7 * skalaX
                Else
                    graph.DrawString(tekst1, New Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), New PointF(fnhpos, fnhcsrlin))
                    rozmiar = graph.MeasureString(tekst, New Font(fontName, fontSize, fontStyl))
                    ' Commas, quotes and spaces would break the comma-separated record, so they
                    ' are written as the codes pr, cu and sp.
                    If tekst1 = "," Then
                        s = "pr"  'przecinek
                    ElseIf tekst1 = """" Then
                        s = "cu" 'cudzyslow
                    ElseIf tekst1 = " " Then
                        s = "sp" 'spacja
                    Else
                        s = tekst1
                    End If
                    If odkryj <> "ciagly" And druknum1 > 0 And Not lupa And Not drukuj And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc" Or lupka) Then
                        ' In the offset, a True condition converts to -1, so bmtx and bmty are
                        ' added to the cursor rather than subtracted.
                        Print(druknum1, "print," & s & "," & fontName & "," & Str(fontSize) & "," & Str(fontStyl) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(fnhpos - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(fnhcsrlin - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & vbCrLf)
                    End If
                    ' The cursor advances by the measured width of the symbol just drawn.
                    fnhpos = fnhpos + rozmiar.Width
                End If
            Next
        ElseIf Len(tekst) = 0 Then
            ' Empty text acts as a line break: nothing visible is drawn and the cursor moves to
            ' the next line.
            graph.DrawString(vbCrLf, New Font(fontName, fontSize, fontStyl), New SolidBrush(barwa), New PointF(fnhpos, fnhcsrlin))
            If fontSize / skalaF > 8 Then fnhcsrlin = fnhcsrlin + 15 * skalaY Else fnhcsrlin = fnhcsrlin + 13 * skalaY
            fnhpos = 7 * skalaX
        Else
            Using fnt As New Font(fontName, fontSize, fontStyl), pedzel As New SolidBrush(barwa)
                ' The whole string is drawn in one call at the current cursor; the loop below only
                ' builds the log records.
                graph.DrawString(tekst, fnt, pedzel, New PointF(fnhpos, fnhcsrlin))
            End Using
            s = ""
            ' Commas become backticks and spaces become tildes so the record stays parseable; LF
            ' is dropped, and each CR ends a segment that is logged at the current cursor before
            ' the cursor moves to the next line.
            For i = 1 To Len(tekst)
                tekst1 = Mid(tekst, i, 1)
                If tekst1 = "," Then
                    s = s & "`"
                ElseIf tekst1 = " " Then
                    s = s & "~"
                ElseIf tekst1 = vbLf Then
                Else
                    If tekst1 = Chr(13) Or tekst1 = vbNewLine Or tekst1 = vbCrLf Then
                        If odkryj <> "ciagly" And druknum1 > 0 And Not drukuj And Not lupa And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc" Or lupka) Then
                            Print(druknum1, "print," & s & "," & fontName & "," & Str(fontSize) & "," & Str(fontStyl) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(fnhpos - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(fnhcsrlin - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & vbCrLf)
                        End If
                        If fontSize / skalaF > 8 Then fnhcsrlin = fnhcsrlin + 15 * skalaY Else fnhcsrlin = fnhcsrlin + 13 * skalaY
                        fnhpos = 7 * skalaX
                        s = ""
                    Else
                        s = s & tekst1
                    End If
                End If
            Next  'i
            ' Logs any text left after the last CR, skipping an empty tail.
            If odkryj <> "ciagly" And druknum1 > 0 And Not drukuj And Not lupa And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc" Or lupka) And Len(s) > 0 Then
                Print(druknum1, "print," & s & "," & fontName & "," & Str(fontSize) & "," & Str(fontStyl) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(fnhpos - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(fnhcsrlin - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & vbCrLf)
            End If
            ' Adds the width of the entire original string to fnhpos, including after a CR has
            ' reset it.
            rozmiar = graph.MeasureString(tekst, New Font(fontName, fontSize, fontStyl))
            fnhpos = fnhpos + rozmiar.Width
        End If
        ' Converts pixels to grid cells of 7 by 5.5 units, e.g. fnhpos 70 with skalaX 1 gives
        ' kolumna 10.
        kolumna = fnhpos / 7 / skalaX
        wiersz = fnhcsrlin / 5.5 / skalaY - 1
        If AktForm = 2 Then
            ' Form 2 shifts the row count down by 84; form 3 shifts the column count by 600/7,
            ' matching the 600-unit x offset the rectangle routines use for forms above 2.
            wiersz = wiersz - 84
        ElseIf AktForm = 3 Then
            kolumna = kolumna - 600 / 7
        End If
    End Sub
    ''' <summary>
    ''' Fills a rectangle between two corners given in form-relative units.
    ''' </summary>
    Public Sub hprostokatpelny(m1 As Double, n1 As Double, m2 As Double, n2 As Double, graph As Graphics)
        ' AktForm > 2 is True (-1) for forms 3 and 4, so 600 is added there; e.g. m1 10 on form 3
        ' becomes 617.
        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)
        If AktForm = 1 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11
            n2 = n2 + 462.5 + 11
        ElseIf AktForm = 3 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11
            n2 = n2 - 462.5 + 11
        End If

        ' Coordinates are scaled only in lupka mode, and the scaled values are also the ones
        ' logged.
        If lupka Then
            m1 = m1 * skalaX  'lewy gorny rog x
            m2 = m2 * skalaX  'prawy dolny rog x
            n1 = n1 * skalaY  'lewy gorny rog y
            n2 = n2 * skalaY  'prawy dolny rog y
        End If
        ' mazak is a shared brush, so the previous one is disposed before it is replaced.
        If mazak IsNot Nothing Then mazak.Dispose()
        ' When printing with orient set and either tlo = 0 or monochrome output, the fill is white
        ' instead of barwa.
        If drukuj And orient And (tlo = 0 Or wydruk_mono) Then mazak = New SolidBrush(Color.White) Else mazak = New SolidBrush(barwa)
        ' Rectangle takes integers, so the Double corners are rounded; the size is the absolute
        ' difference, but the origin stays at (m1, n1) whichever corner is larger.
        Dim prostokat As New Rectangle(m1, n1, Math.Abs(m2 - m1), Math.Abs(n2 - n1))
        graph.FillRectangle(mazak, prostokat)
        If odkryj <> "ciagly" And druknum1 > 0 And Not drukuj And Not lupa And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc") Then
            Print(druknum1, "prostokatpelny," & Str(m1 - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(n1 - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(m2 - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(n2 - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' Draws a rectangle outline with a pen of width grubosc, using the same coordinate mapping as
    ''' hprostokatpelny.
    ''' </summary>
    Public Sub hprostokatpusty(m1 As Double, n1 As Double, m2 As Double, n2 As Double, graph As Graphics)
        m1 = m1 + 7 - 600 * (AktForm > 2)
        m2 = m2 + 7 - 600 * (AktForm > 2)
        If AktForm = 1 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 2 Then
            n1 = n1 + 462.5 + 11
            n2 = n2 + 462.5 + 11
        ElseIf AktForm = 3 Then
            n1 = n1 + 11
            n2 = n2 + 11
        ElseIf AktForm = 4 Then
            n1 = n1 - 462.5 + 11
            n2 = n2 - 462.5 + 11
        End If
        If lupka Then
            m1 = m1 * skalaX
            m2 = m2 * skalaX
            n1 = n1 * skalaY
            n2 = n2 * skalaY
        End If
        If pisak IsNot Nothing Then pisak.Dispose()
        pisak = New Pen(barwa, grubosc)
        Dim prostokat As New Rectangle(m1, n1, Math.Abs(m2 - m1), Math.Abs(n2 - n1))
        graph.DrawRectangle(pisak, prostokat)
        ' Unlike the filled version, this record does not depend on odkryj or lupa, and it adds
        ' the pen width as the last field.
        If druknum1 > 0 And Not drukuj And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc") Then
            Print(druknum1, "prostokatpusty," & Str(m1 - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(n1 - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(m2 - bmtx * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(n2 - bmty * (((lw = "v") And jestastro Or orient And Not drukuj))) & "," & Str(barwa.R) & "," & Str(barwa.G) & "," & Str(barwa.B) & "," & Str(grubosc) & vbCrLf)
        End If
    End Sub
End Module
