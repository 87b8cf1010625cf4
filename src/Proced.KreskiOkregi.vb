' Draws radial tick marks between two radii, builds the current pen and brush from a palette
' index, and draws circles offset for the active form or a magnified view. All of it reads shared
' module state: the centre m0/n0, radii kaa1/kaa2, rotation xd, pen width grubosc and colour
' barwa. okrag can also write each circle as a text record to an open file.
Option Strict Off
Option Explicit On

Partial Module Proced
	
	Sub krechy(ByVal graph As Drawing.Graphics)
		
		Dim i As Integer
		Dim x1, y1, x2, y2 As Double
		
		' One line every 30 degrees, 12 in all, from radius kaa1 to kaa2, with each angle shifted
		' by xd.
		For i = 30 To 360 Step 30
			x1 = m0 + fnx(kaa1, i + xd)
			y1 = n0 + fny(kaa1, i + xd)
			x2 = m0 + fnx(kaa2, i + xd)
            y2 = n0 + fny(kaa2, i + xd)
            hline(x1, y1, x2, y2, graph)
        Next i

    End Sub
	
	Sub kreski(ByVal graph As Drawing.Graphics)
		
		Dim i As Integer
		Dim x1, y1, x2, y2 As Double
		
		' Finer scale: 36 lines, one every 10 degrees.
		For i = 10 To 360 Step 10
			x1 = m0 + fnx(kaa1, i + xd)
			y1 = n0 + fny(kaa1, i + xd)
			x2 = m0 + fnx(kaa2, i + xd)
            y2 = n0 + fny(kaa2, i + xd)
            hline(x1, y1, x2, y2, graph)
        Next i

    End Sub
	
	Sub kredka(ByVal kolor As Byte)
		' With tlo 0 the colour is black; index 16 uses atrament; any other case keeps the
		' previous barwa.
		If kolor < 16 And tlo > 0 Then
			If kolor = 11 And tlo < 2 Then kolor = 1
			Dim iBGR As Long
			Dim b1, g1, r1 As Integer
			iBGR = QBColor(kolor)
			r1 = Int(iBGR / 65536)
			g1 = Int((iBGR - r1 * 65536) / 256)
			b1 = Int(iBGR - r1 * 65536 - g1 * 256)
			If kolor = 14 And tlo < 2 Then
				barwa = Color.Orange
			ElseIf kolor = 10 And (tlo = 2 Or tlo = 4) Then 
				barwa = Color.FromArgb(0, 192, 0)
			Else
				barwa = Color.FromArgb(255, b1, g1, r1)
			End If
		ElseIf tlo = 0 Then 
			barwa = Color.Black
		ElseIf kolor = 16 Then 
			barwa = atrament
		End If
		pisak = New Pen(barwa, grubosc)
		mazak = New SolidBrush(barwa)
	End Sub
	
    Sub okrag(ByVal m As Double, ByVal n As Double, ByVal o As Double, ByVal barwa As Color, ByVal graph As Drawing.Graphics)
        Dim p As Pen
        If lupka = True Then
            ' True is -1, so AktForm 3 adds 600 and AktForm 2 adds 462.5, matching the unscaled
            ' offsets below.
            m = m + 7 - o - 600 * Not (AktForm <= 2)
            n = n + 11 - o - 462.5 * (AktForm = 2)
            m = m * skalaX
            n = n * skalaY + o * (skalaY - skalaX)
            If o = 1 Then
                graph.DrawEllipse(New Pen(barwa, grubosc), CInt(m), CInt(n), 2, 2)
                graph.DrawEllipse(New Pen(barwa, grubosc), CInt(m), CInt(n), 1, 1)
                o = 2
                grubosc = 2
            Else
                o = o * skalaX
                grubosc = grubosc * skalaX
            End If
            graph.DrawEllipse(New Pen(barwa, grubosc), CInt(m), CInt(n), CInt(2 * o), CInt(2 * o))
            ' Resets the shared width, so the next drawing call starts at 1.
            grubosc = 1
        ElseIf AktForm = 1 Then 
            ' For radius 1, (o = 1) is -1, so width becomes 2; otherwise it stays grubosc.
            p = New Pen(barwa, grubosc - (2 - grubosc) * (o = 1))
            graph.DrawEllipse(p, CInt(m + 7 - o), CInt(n + 11 - o), CInt(2 * o), CInt(2 * o))
        ElseIf AktForm = 2 Then 
            p = New Pen(barwa, grubosc - (2 - grubosc) * (o = 1))
            graph.DrawEllipse(p, CInt(m + 7 - o), CInt(n + 11 + 462 - o), CInt(2 * o), CInt(2 * o))
        ElseIf AktForm = 3 Then 
            p = New Pen(barwa, grubosc - (2 - grubosc) * (o = 1))
            graph.DrawEllipse(p, CInt(m + 7 + 600 - o), CInt(n + 11 - o), CInt(2 * o), CInt(2 * o))
        End If
        If p IsNot Nothing Then p.Dispose()
        If odkryj <> "ciagly" And druknum1 > 0 And Not lupa And Not drukuj _
        And Not (lw = "v" And blokujMysze = "klik") And Not (horoskop = "sfera" And grafik Or horoskop = "pomoc" Or lupka) Then
            ' When the condition is True, bmtx and bmty are added, not subtracted, because True is
            ' -1.
            Print(druknum1, "okrag," + Str(m - bmtx * ((lw = "v" And jestastro) Or (orient And Not drukuj))) + "," + _
            Str(n - bmty * ((lw = "v" And jestastro) Or (orient And Not drukuj))) + "," + Str(o) + "," + Str(barwa.R) + "," + Str(barwa.G) + "," + Str(barwa.B) + "," + _
            Str(grubosc - (2 - grubosc) * (o = 1)) + Str(AktForm) & vbCrLf)
        End If
    End Sub

End Module
