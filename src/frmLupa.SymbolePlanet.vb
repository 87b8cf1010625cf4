' Lays out and draws indexed symbols 1 to 20 through shared form fields. obliczAmax gives each
' index that is shown a stacking level in a(), so that entries whose longitudes in s1() lie within
' an orb of each other never share a level, then derives o4 from the deepest level na. rpLupa
' draws one index's glyph near mx, ny and can blank its cell first. retryLupa adds a one-letter
' flag from kka1(), and osoA prints up to three header lines. Each drawing routine sets font, size
' and position before it calls hprint or lupPrint.
Option Strict Off
Option Explicit On
Partial Public Class frmLupa
	Inherits System.Windows.Forms.Form
	'linia-przerwa
	Private Sub obliczAmax()
		Dim i, na, n As Short
		na = 0
		For i = 1 To 20
			' When bezdom is "t", indices 13, 14, 19 and 20 get no level.
			If (i = 13 Or i = 14 Or i > 18) And bezdom = "t" Then GoTo dalej
			If (i = 6 And Not wysCer) Or (i = 12 And Not wysEri) Or (i = 16 And Not wysCzK) Or (i = 17 And Not wysChi) Or (i = 19 And Not wysVtx) Or (i = 20 And Not wysPkt) Then GoTo dalej
			
			If (i = 6 Or i = 11 Or i = 12 Or i = 17) And (yy1 < -1 Or yy1 >= 2500) Then GoTo dalej
			
			If (Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And (i = 6 Or (i > 8 And i < 13) Or i = 16 Or i = 17 Or i = 19) Then GoTo dalej
			If i = 13 And bezdom1 <> "m" And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo dalej
			If i = 14 And bezdom1 <> "a" And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo dalej
			
			If horoskop = "mundoskop" And (i = 13 Or i = 14 Or i = 16 Or i > 17) Then GoTo dalej
			
			' After each bump the search restarts at n = 1, because the new level may now collide
			' with an earlier entry; a(i) only rises, so the search ends.
			a(i) = 0
10:         For n = 1 To i - 1
				If n = 13 And bezdom1 <> "m" And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 20
				If n = 14 And bezdom1 <> "a" And Microsoft.VisualBasic.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo 20
				If (n = 6 And Not wysCer) Or (n = 12 And Not wysEri) Or (n = 16 And Not wysCzK) Or (n = 17 And Not wysChi) Or (n = 19 And Not wysVtx) Or (n = 20 And Not wysPkt) And Not (Microsoft.VisualBasic.Left(horoskop, 6) = "profek") And Not (horoskop = "antiscia") Then GoTo 20
				
				If (n = 6 Or n = 11 Or n = 12 Or n = 17) And (yy1 < -1 Or yy1 >= 2500) Then GoTo 20
				If (n = 6 Or n = 11 Or n = 12 Or n = 17) And s1(n) = 1000 Then GoTo 20
				If horoskop = "mundoskop" And (n = 13 Or n = 14 Or n = 16 Or n > 17) Then GoTo 20
				
				If (Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") And (n = 6 Or (n > 8 And n < 13) Or n = 16 Or n = 17 Or n = 19) Then GoTo 20
				
				' olo is the orb. CShort(True) is -1, so each -2*(True) term adds 2: a(i) of 0 to
				' 6 gives 8, 10, 12, 14, 18, 26, 42, and one less for i > 14.
				olo = 8 + CShort(i > 14) - 2 * (a(i) > 0) - 2 * (a(i) > 1) - 2 * (a(i) > 2) - 4 * (a(i) > 3) - 8 * (a(i) > 4) - 16 * (a(i) > 5)
				' The second test catches pairs that straddle 0/360: 359 and 3 differ by 356,
				' which is more than 352.
				If a(i) = a(n) And (Math.Abs(s1(i) - s1(n)) < olo Or Math.Abs(s1(i) - s1(n)) > (360 - olo)) Then
					a(i) = a(i) + 1
					If a(i) > na Then na = a(i)
					GoTo 10
				End If
20:     Next 
dalej: 
		Next 
		' Each true na comparison counts as -1, so o4 = 0.16*o0 + k*(o3 - 0.16*o0)/6 - o0/40,
		' where k is how many of 3, 4 and 5 exceed na. So na = 2 gives k = 3, and na of 5 or more
		' gives k = 0.
		o4 = (0.16 * o0) - ((o3 - 0.16 * o0) / 6) * ((na < 5) + (na < 4) + (na < 3)) - (o0 / 40)
		'szerokosc wyrazow
	End Sub
	'linia-przerwa
	Private Sub osoA(ByVal graph As System.Drawing.Graphics)
		'-- nieradix string ""
		
		If osobaA1 <> "" Then
			lupPrint(osobaA1, graph)
		ElseIf nieradixA <> "" Then 
			lupPrint(nieradixA, graph)
		End If
		
		' Each following line goes 2.5 rows below wiersz.
		lupLocate(wiersz + 2.5, 1)
		
		If osobaA2 <> "" Then
			lupPrint(osobaA2, graph)
			lupLocate(wiersz + 2.5, 1)
		End If
		
		If osobaA3 <> "" Then
			lupPrint(osobaA3, graph)
		Else
			' With no third line, the last 2.5-row step is taken back.
			lupLocate(wiersz - 2.5, 1)
		End If
	End Sub
	'linia-przerwa
	Private Sub retryLupa(ByVal i As Short, ByVal graph As System.Drawing.Graphics)
		' Hidden bodies, indices below 3, and 13, 14 and 16 get no flag; 15 and 18 also need a
		' nonzero iDruk(15).
		If Not wysCer And i = 6 Or Not wysEri And i = 12 Or Not wysCzK And i = 16 Or Not wysChi And i = 17 Then Exit Sub
		If i < 3 Or (i > 12 And i < 15) Or i = 16 Then Exit Sub
		If (i = 15 Or i = 18) And iDruk(15) = 0 Then Exit Sub
		hName("Arial")
		hSize(12)
		' CShort(True) is -1, so i = 15 sits at row wiersz + 1 and i = 18 at wiersz + 2.5, both at
		' column kolumna - 1.8; i = 5 sits at kolumna - 2.
		hlocate(wiersz + 3 + 2 * CShort(i = 15) + 0.5 * CShort(i = 18), kolumna - 1 + 0.3 * CShort(i = 3 Or i = 4 Or i = 10 Or i = 11) + CShort(i = 5) + 0.7 * CShort(i = 6 Or i = 9) + 0.8 * CShort(i = 18 Or i = 15))
		kredka(12)
		' A kka1 value of 1 or 2 prints "R" or "S"; any other value prints nothing.
		If kka1(i) > 0 And kka1(i) < 3 Then hprint(Chr(81 + kka1(i)), graph)
	End Sub
	'linia-przerwa
	Private Sub rpLupa(ByVal i As Short, ByVal graph As System.Drawing.Graphics)
		If wytnij And gumuj Then
			' The glyph cell is blanked first. The text position is scaled back at 7 units per
			' column and 5.5 per row, so m1 = mx + 7 times the column offset (mx + 4.9 for i =
			' 16). A 28 by 32 box is then filled white for print, or kolorekTlaLupki on screen.
			hlocate(ny / 5.5 - 0.7 - 0.2 * CShort(i = 7) - 0.1 * CShort(i = 9 Or i = 18), mx / 7 - 1 - 0.7 * CShort(i = 16) - 0.6 * CShort(i = 17) - 0.5 * CShort((i = 2 And sk >= 180) Or i = 14) - 0.2 * CShort((i = 2 And sk < 180) Or i = 7 Or i = 8 Or i = 13) - 0.35 * CShort(i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18))
			m1 = mx / 7 - 1 - 0.7 * CShort(i = 16) - 0.6 * CShort(i = 17) - 0.5 * CShort((i = 2 And sk >= 180) Or i = 14) - 0.2 * CShort((i = 2 And sk < 180) Or i = 7 Or i = 8 Or i = 13) - 0.35 * CShort(i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18)
			n1 = ny / 5.5 - 0.7 - 0.2 * CShort(i = 7) - 0.1 * CShort(i = 9 Or i = 18)
			m1 = 7 * m1 + 7
			m2 = m1 + 28 'szerokosc znaku
			n1 = 5.5 * n1 + 5.5
			n2 = n1 + 32
			If drukuj Then barwa = Color.White Else barwa = kolorekTlaLupki
			mazak = New SolidBrush(barwa)
			Dim myRect10 As New Rectangle(m1, n1, Math.Abs(m2 - m1), Math.Abs(n2 - n1))
			graph.FillRectangle(mazak, myRect10)
		End If
		' Each offset is subtracted from a negative CShort, so the glyph shifts right and down: i
		' = 16 moves 0.7 columns, i = 7 moves 0.2 rows.
		hlocate(ny / 5.5 - 0.7 - 0.2 * CShort(i = 7) - 0.1 * CShort(i = 9 Or i = 18), mx / 7 - 1 - 0.7 * CShort(i = 16) - 0.6 * CShort(i = 17) - 0.5 * CShort((i = 2 And sk >= 180) Or i = 14) - 0.2 * CShort((i = 2 And sk < 180) Or i = 7 Or i = 8 Or i = 13) - 0.35 * CShort(i = 3 Or i = 4 Or i = 6 Or i = 9 Or i = 10 Or i = 11 Or i = 12 Or i = 15 Or i = 18))
		hName("Astrolog2")
		hBold(True)
		If drukuj = False Then
			barwa2(i)
		Else
			If tlo = 0 Or wydruk_mono Or i = 0 Or i > 12 Then
				barwa = Color.Black
			ElseIf i < 3 Then
				barwa = Color.Orange
			Else
				barwa = Color.Navy
			End If
		End If
		' Indices 6, 12 and those above 14 are drawn 2 points below 14*wp.
		hSize(14 * wp + 2 * CShort(i = 6 Or i = 12 Or i > 14))
		If i = 0 Then hprint("Z", graph)
		' For i = 2 the glyph depends on whether sk is under 180.
		If i = 2 Then If sk < 180 Then hprint("""", graph) Else hprint("2", graph)
		' Index 1 and indices 3 to 17 map to Chr(32 + i).
		If i < 18 And i <> 0 And i <> 2 Then hprint(Chr(32 + i), graph)
		If i = 18 Then hprint("3", graph)
		If i = 19 Then
			hName("Astrolog5")
			hprint("$", graph)
		End If
		If i = 20 Then
			hName("Astrolog5")
			hprint("P", graph)
		End If
		hBold(False)
		Kredka(16)
	End Sub
End Class
