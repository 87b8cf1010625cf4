' Draws the text and outline parts of chart pages onto a Graphics surface through the module's
' shared cursor, font, pen and colour routines: a footer with name, place, address and current
' timestamp, time-zone labels, an arrow wedge, a health-significators block, a boxed pair of
' searched positions, and a two-person table grid. Each routine reads layout flags held in module
' state, such as lw, orient, drukuj, tabele, typ and aspdom, and turns them into offsets. A True
' comparison counts as -1 in arithmetic, so a term like 88 * (cond) subtracts 88 when the
' condition holds. Several routines also write shared state (AktForm, kolumna, os, x1, karet, ok,
' ow, naszaStopka) that later drawing calls read.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Interaction
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Drawing.Imaging

Partial Module Proced
	''' <summary>
	''' Each branch picks a base offset (a, b) for the current layout, and the footer rows are then
	''' 57 - a, 59.2 - a, 61.4 - a and 63.6 - a. For example, lw = "k" gives a = 30, so the four
	''' lines land on rows 27, 29.2, 31.4 and 33.6.
	''' </summary>
	Sub stopka(ByVal graph As Graphics)
		
		Dim a, b As Single
		
		' A nonzero fal only shows a warning box; drawing still continues.
		if fal <> 0 then
      MsgBox("Program działa nieprawidłowo, uruchom go ponownie lub ponownie zainstaluj")
		end if
		if lw = "k" then
			a = 30
			b = 17
		elseif (lw = "q" or lw = "g") and tabele = 0 then
			
			
				' With orient set and not printing, a = 67.5 - 88 = -20.5 and b = 48 + 36 = 84;
				' otherwise they stay 67.5 and 48.
				a = 67.5 + 88 * (orient and (not drukuj))
				b = 48 - 36 * (orient and (not drukuj))
			
		elseif tabele = 1 then
			
			
				a = 56 + 4 * (horoskop = "horarna") + 108.5 * ((lw = "v") and orient and (not drukuj))
				b = - 8 - 8 * ((lw = "e") and orient and (not drukuj))
			
		elseif tabele = 2 then
			
			
				a = 56
				b = - 43
			
		elseif typ = 1 then
			
			
				a = 2 - 63 * aspdom + 84 * ((aspdom and orient) and (not drukuj))
				b = - 3 - 46 * aspdom - 94 * ((aspdom and orient) and (not drukuj))
			
		elseif typ = 2 then
			
			
				a = - 11 - 2 * aspdom
				b = 6 - 50 * aspdom
			
			
		elseif typ = 3 then
			
				a = - 15
				b = - 8
			
		elseif typ = 4 then
			
				a = 141 + 84 * ((orient and (not drukuj)))
				b = - 8
			
			
			
		end if
		
			' This adjustment runs after every branch, including the case where no branch matched
			' and a and b are still 0.
			b = b + 10 * (lw = "v") + 43 * grafik + 68 * ((lw = "v") and orient and (not drukuj))
			kredka(16)
			wyraz = horoskop
			' The result is 2 without tables and 1 with tables; the -2 factor adds 2 when the
			' landscape-screen table condition holds, giving 3. Inside the long condition, And
			' binds before Or.
			AktForm = 2 + (tabele > 0) + (-2) * ((orient and (not drukuj) and tabele > 0) and ((lw = "m") and not(sortuj) or (lw = "g") and ((aw = "2") or (aw = "3")) or (horoskop = "horarna")))
			hName("Arial")
			hSize(7.5)
			hlocate(57 - a, 67 - b)
			hPrint(nazwisko, graph)
			hlocate(59.2 - a, 67 - b)
			hPrint(miejsc, graph)
			hlocate(61.4 - a, 67 - b)
			hPrint(adres, graph)
			hlocate(63.6 - a, 67 - b)
			hPrint("dnia " & Format(Now, "dd.MM.yyyy  HH:mm"), graph)
			' With tables in landscape on screen, AktForm goes back to 1 only after the four lines
			' above were printed in the form chosen earlier.
			if tabele > 0 then
				if orient and (not drukuj) then
					AktForm = 1
				end if
			elseif typ = 2 and aspdom then
			else
				if lw = "k" then
					' When aspdom is True this row becomes 71 + 12 = 83.
					hlocate(71 - 12 * aspdom, 2)
				elseif (lw = "g" or lw = "q") then
					hlocate(82.5, 2)
				elseif (lw = "h" and horoskop = "doradixu") then
					hlocate(84, 2)
				elseif typ = 2 then
					hlocate(84 + 8 * aspdom, 2 - 13 * aspdom)
				else
					hlocate(83, 2)
				end if
				hSize(6.5)
				hPrint(copy, graph)
			' naszaStopka is updated only on this path, where the copy line is printed, by
			' comparing trimmed fields with fixed strings.
			naszaStopka = (Trim(nazwisko) = "Jan Zallevan")  Or (Trim(nazwisko) = "N O V A") Or (Trim(adres) = "Krzysztof Taltatro")
		
		End if
	End Sub
	
	''' <summary>
	''' par selects the label length. A value of 3 prints short abbreviations at kolumna + 0.75,
	''' while 16, 20 and 24 print longer wording. For the longer forms, a whole non-negative zone
	''' number picks a fixed-width slot from cz (15 chars) or czs (19 chars).
	''' </summary>
	Sub strefka(ByVal par As Integer, ByVal graph As Graphics)
		
		if par = 3 then
			hlocate(wiersz, kolumna + .75)
			if sc = "m" then
				hprint("czas miejsc.", graph)
			elseif sc = "1" then
				hprint("CŚE", graph)
			elseif sc = "2" then
				hprint("CWE", graph)
			elseif sc <> "m" And sc <> "0" then
				hPrint("SC " & sc, graph)
			end if
			' A second word follows the label here: GMT or TDT for zone "0", or efem. for other
			' numeric zones when unic is not 1.
			if unic = 1 then
				if sc = "0" then
					hPrint("GMT", graph)
				end if
			elseif sc = "0" then
				hPrint("TDT", graph)
			elseif sc <> "m" then
				hPrint("efem.", graph)
			end if
		elseif par = 16 then
			
				 If sc = "m" then
          if not cmp then
					hPrint("czas miejscowy śr.", graph)
          else
            hPrint("czas miejscowy pr.", graph)
          end if
				elseif tetka = "t" or tetka = "s" then
					' Because And binds first, this condition means a positive whole number or
					' zero. The slot starts at 15 * n + 1, so sc = "2" gives Mid(cz, 31, 15);
					' CByte needs that start to stay within 255, which limits n to 16.
					if val(sc) > 0 and int(val(sc)) = val(sc) or val(sc) = 0 then
						hPrint("czas " & Trim(Mid(cz, CByte(15 * val(sc) + 1), 15)), graph)
					else
						hPrint("strefa czasowa " & sc, graph)
					end if
				elseif tetka = "0" or tetka = "n" then
					hPrint("czas uniwersalny", graph)
				elseif unic = 0 then
					hPrint("czas efemerydalny", graph)
				else
					hPrint("czas urzędowy", graph)
				end if
			
		elseif par = 20 then
			if sc = "m" then
        if not cmp then
          hprint("czas miejscowy średni", graph)
        else
          hprint("czas miejscowy prawdz.", graph)
        end if

			elseif val(sc) > 0 and int(val(sc)) = val(sc) or val(sc) = 0 then
				if unic = 0 then
					hprint("czas " & Trim(Mid(cz, CByte(15 * val(sc) + 1), 15)) & " efemeryd.", graph)
				else
					' czs uses 19-wide slots, so sc = "1" starts at position 20.
					hprint("czas " & Trim(Mid(czs, CByte(19 * val(sc) + 1), 19)), graph)
				end if
			else
				hprint("strefa czasowa " & sc, graph)
				if unic = 0 then
					hprint(" czas efem.", graph)
				end if
			end if
		elseif par = 24 then
			 If sc = "m" then
          if not cmp then
					hPrint("czas miejscowy średni", graph)
          else
            hPrint("czas miejscowy prawdziwy", graph)
          end if
				elseif val(sc) > 0 and int(val(sc)) = val(sc) or val(sc) = 0 then
					hPrint("czas " & Trim(Mid(czs, CByte(19 * val(sc) + 1), 19)), graph)
					if unic = 0 then
						hPrint(" efemerydalny", graph)
					end if
				else
					hPrint("strefa czasowa " & sc, graph)
					if unic = 0 then
						hPrint(" czas efemerydalny", graph)
					end if
				end if
			
		end if
		' Only the longer labels reset os to kolumna and finish with an empty hPrint.
		if par > 3 then
			os = kolumna
			hPrint("", graph)
		end if
	End Sub
	
	''' <summary>
	''' c runs from 0 to 30, so each pass takes two points at qa(i) ± c/20, reaching ±1.5, on radius
	''' ewka * st. Each point is joined to m9, n9 and the two points to each other, and the 31
	''' overlapping triangles fill a wedge.
	''' </summary>
	Sub strzałka(ByVal i As Short, ByVal graph As Graphics)
		
		Dim w, z As Double
		Dim a, b As Double
		Dim c As Byte
		 
    for c = 0 To 30
			w = m0 - fnx(ewka * st, qa(i) - c / 20)
			z = n0 + fny(ewka * st, qa(i) - c / 20)
			a = m0 - fnx(ewka * st, qa(i) + c / 20)
			b = n0 + fny(ewka * st, qa(i) + c / 20)
			hline(w, z, m9, n9, graph)
			hline(a, b, m9, n9, graph)
			hline(w, z, a, b, graph)
    next c 
	End Sub
	
	''' <summary>
	''' Exchanges the two ByRef arguments through a temporary; the typed variants below repeat this
	''' for Byte, Integer, Short and String.
	''' </summary>
	Sub swap(ByRef par1 As Double, ByRef par2 As Double)
		
		Dim p As Double
		
		p = par1
		par1 = par2
		par2 = p
		
	End Sub
	
	Sub swapByte(ByRef par1 As Byte, ByRef par2 As Byte)
		
		Dim p As Byte
		
		p = par1
		par1 = par2
		par2 = p
		
	End Sub
	
	Sub swapInt(ByRef par1 As Integer, ByRef par2 As Integer)
		
		Dim p As Integer
		
		p = par1
		par1 = par2
		par2 = p
		
	End Sub
	
	Sub swapShort(ByRef par1 As Short, ByRef par2 As Short)
		
		Dim p As Short
		
		p = par1
		par1 = par2
		par2 = p
		
	End Sub
	
	Sub swapString(ByRef par3 As String, ByRef par4 As String)
		
		Dim p As String
		
		p = par3
		par3 = par4
		par4 = p
		
	End Sub
	
	Sub SygnifikatoryZdrowia(ByVal graph As Graphics)
		
		Dim a, b, c, e() As Double
		Dim d, h, j, k As Integer
		
    ReDim e(12)
		h = 0
		k = 1
		' The loop runs at most twice: k = 1 finds the house of body 1 and k = 2 finds the house
		' of body 2.
		Do 
			b = 0
			' Subtracting 360 * Int(...) normalises the angle from the first cusp into 0..360. For
			' example, s1 = 5 and xx1(1) = 350 give -345 + 360 = 15.
			c = s1(k) - xx1(1) - 360 * Int((s1(k) - xx1(1)) / 360)
			b = 0
			a = 1
      ' House sizes are the cusp differences, with 360 added when a difference wraps; they are
      ' summed until c falls inside. For instance, c = 90 with 30° houses gives sums 30, 60, 90,
      ' 120 and house 4. If c never falls below a sum, a stays 1.
      For j = 1 To 12
        If j = 12 Then
          e(j) = xx1(1) - xx1(12)
        Else
          e(j) = xx1(j + 1) - xx1(j)
        End If
        If e(j) < 0 Then e(j) = e(j) + 360
        b = b + e(j)
        If c < b Then
          a = j
          Exit For
        End If
      Next j
			if k = 1 then
				' Body 1 in house 7, 9, 10 or 11 becomes hyleg at once, and because k stays 1 the
				' choice below is skipped.
				if a = 7 or a > 8 and a < 12 then
					h = 1
					Exit Do
				end if
				k = 2
				d = a
			else
				Exit Do
			end if
		Loop 
		
		' d is the house of body 1 and a the house of body 2; the result is body 2, body 1, or 13,
		' which is printed as Ascendent.
		if k = 2 then
			if d < 7 and (a = 1 or a = 7 or a > 8 and a < 12) then
				h = 2
			elseif d = 1 and (a <= 7 or a = 8 or a = 12) then
				h = 1
			elseif (d = 8 or d = 12) and (a = 1 or a = 7 or a > 8 and a < 12) then
				h = 2
			else
				h = 13
			end if
				
		end if
		
		' This is the sign number 1..12 of the hyleg position, and s1(13) is read when h is 13.
		' iDruk(9) switches some rulers, so sign 2 gives 4 when iDruk(9) < 2 and 12 otherwise.
		a = Int(s1(h) / 30) + 1
		if a = 1 then
			d = 5
		elseif a = 2 then
			d = 12 + 8 * (iDruk(9) < 2)
		elseif a = 3 then
			d = 3
		elseif a = 4 then
			d = 2
		elseif a = 5 then
			d = 1
		elseif a = 6 then
			d = 6 + 3 * (iDruk(9) < 2)
		elseif a = 7 then
			d = 4
		elseif a = 8 then
			d = 11 + 6 * (iDruk(9) = 0)
		elseif a = 9 then
			d = 7
		elseif a = 10 then
			d = 8
		elseif a = 11 then
			d = 9 + (iDruk(9) = 0)
		elseif a = 12 then
			d = 10 + 3 * (iDruk(9) = 0)
		end if
		' The apheta is the qualifying body with the smallest aph(j, h) below 10, skipping the
		' hyleg itself and any excluded body. Bodies 6, 11 and 12 are excluded outside the year
		' range unless lw is "%" or "k", body 6 without wysCer, and body 12 without wysEri. The
		' strict < keeps the lower j on ties, and c stays 0 if no body qualifies.
		a = 10
		c = 0
		for j = 1 To 12
			if not ((j = 6 or j = 11 or j = 12) and (lw <> "%" and lw <> "k") and (yy1 < -1 or yy1 >= 2500) or (j = 6 and not wysCer) or (j = 12 and not wysEri)) and not (j = h) then
				if av(j, h) = 1 and (j < 5 or j = 7) or av(j, h) = 3 or av(j, h) = 5 then
					if aph(j, h) < a then
						a = aph(j, h)
						c = j
					end if
				end if
			end if
		Next 
		' The anareta uses the same search with the other av codes, and b stays 0 if no body
		' qualifies.
		a = 10
		b = 0
		for j = 1 To 12
			if not ((j = 6 or j = 11 or j = 12) and (lw <> "%" and lw <> "k") and (yy1 < -1 or yy1 >= 2500) or (j = 6 and not wysCer) or (j = 12 and not wysEri)) and not (j = h) then
				if av(j, h) = 1 and (j = 5 or (j > 7 and j < 12)) or av(j, h) = 4 or av(j, h) = 7 then
					if aph(j, h) < a then
						a = aph(j, h)
						b = j
					end if
				end if
			end if
		Next 
		AktForm = 1
		kredka(16)
		hlocate(69, 1)
		hPrint("Sygnifikatory zdrowia:", graph)
		hlocate(71.5, 1)
		if h < 13 then
			' planetyy holds 7-char slots, so h = 3 reads from position 15.
			hPrint("hyleg - " & Mid(planetyy, 7 * h - 6, 7), graph)
		else
			hPrint("hyleg - Ascendent", graph)
		end if
		hlocate(74, 1)
		hPrint("alkachod - " & Mid(planetyy, 7 * d - 6, 7), graph)
		hlocate(76.5, 1)
		if c > 0 then
			hPrint("apheta - " & Mid(planetyy, 7 * c - 6, 7), graph)
		end if
		' The anareta goes on row 79 when an apheta was printed, otherwise on 76.5 in its place.
		hlocate(76.5 - 2.5 * (c > 0), 1)
		if b > 0 then
			hPrint("anareta - " & Mid(planetyy, 7 * b - 6, 7), graph)
		end if
	End Sub
	
	''' <summary>
	''' Draws a 96 by 60 box with pen 2, then prints two positions inside it. For example, lw = "s"
	''' with orient set and not printing gives x from 124 - 124 = 0 to 96 and rows 389..449. Other
	''' layouts use rows 367..427, or 433..493 on a landscape screen.
	''' </summary>
	Sub szukanyAspekt(ByVal graph As Graphics)
		
		hDraw(2)
		if lw = "s" then
			hline(124 + 66 * (((not(orient)) or drukuj) and aspdom) + 124 * (orient and (not drukuj)), 389, 220 + 66 * (((not(orient)) or drukuj) And aspdom) + 124 * (orient And (not drukuj)), 389, graph)
			hline(124 + 66 * (((not(orient)) or drukuj) and aspdom) + 124 * (orient and (not drukuj)), 449, 220 + 66 * (((not(orient)) or drukuj) And aspdom) + 124 * (orient And (not drukuj)), 449, graph)
			hline(124 + 66 * (((not(orient)) or drukuj) and aspdom) + 124 * (orient and (not drukuj)), 389, 124 + 66 * (((not(orient)) or drukuj) And aspdom) + 124 * (orient And (not drukuj)), 449, graph)
			hline(220 + 66 * (((not(orient)) or drukuj) and aspdom) + 124 * (orient and (not drukuj)), 389, 220 + 66 * (((not(orient)) or drukuj) And aspdom) + 124 * (orient And (not drukuj)), 449, graph)
			hlocate(72.5, 22.8 + 9.4 * (((not(orient)) or drukuj) and aspdom) + 17.7 * (orient and (not drukuj)))
		else
			hline(124, 367 - 66 * (orient and (not drukuj)), 220, 367 - 66 * (orient and (not drukuj)), graph)
			hline(124, 427 - 66 * (orient and (not drukuj)), 220, 427 - 66 * (orient and (not drukuj)), graph)
			hline(124, 367 - 66 * (orient and (not drukuj)), 124, 427 - 66 * (orient and (not drukuj)), graph)
			hline(220, 367 - 66 * (orient and (not drukuj)), 220, 427 - 66 * (orient and (not drukuj)), graph)
			hlocate(68.5 - 12 * (orient and (not drukuj)), 22.8)
		end if
		
    ' j, x1 and karet are module state read by drukujPozycje. The first row takes s and ka at
    ' kszu, or at 1 for lw "s".
    hDraw(1)
		if lw = "s" then
			j = 1
		else
			j = kszu
		end if
		x1 = s(j)
		karet = ka(j)
		hSize(9)
		If lw = "t" Or lw = "s" Then
			hName("Arial")
			hPrint("T", graph)
			kolumna = 24 + 9.4 * (((not(orient)) or drukuj) and aspdom and (lw = "s")) + 17.7 * (orient and (not drukuj) and (lw = "s"))
		End if
		ok = kolumna
		hlocate(wiersz, ok)
		drukujPozycje(j, 6, graph)
		hlocate(wiersz + .18, kolumna)
		kredka(9)
		' One character from zzod at position da(j) is printed in colour 9, then the colour
		' returns to 16.
		hPrint(Mid(zzod, da(j), 1), graph)
		kredka(16)
		if lw = "s" then
			j = 1
		else
			j = lszu
		end if
		' Only lw "s" reloads x1 and karet for the second row, taking them from sA and kaA at the
		' same index 1.
		if lw = "s" then
			x1 = sA(j)
			karet = kaA(j)
		end if
		hlocate(wiersz + 2.5, ok)
		drukujPozycje(j, 6, graph)
		hlocate(wiersz + .18, kolumna)
		kredka(9)
		hPrint(Mid(zzod, da(j), 1), graph)
		kredka(16)
	End Sub
	
	Sub tabelap(ByVal graph As Graphics)
		
		Dim i As Integer
		
		hline(136, 465, 160, 465, graph)
		hline(136, 465, 136, 480, graph)
		hName("Arial")
		hSize(10)
		hlocate(84, 24.5)
		hPrint("B - ", graph)
		hlocate(84, 27.7)
		' Each label falls back through osoba*1, then nieradix*, then osoba*2.
		if osobaB1 <> "" then
			hPrint(osobaB1, graph)
		elseif nieradixB <> "" then
			hPrint(nieradixB, graph)
		elseif osobaB2 <> "" then
			hPrint(osobaB2, graph)
		else
			hPrint(LCase(nieradixB), graph)
		end if
		hlocate(88.5, 19.8)
		hPrint("A - ", graph)
		hlocate(88.5, 23)
		if osobaA1 <> "" then
			hPrint(osobaA1, graph)
		elseif nieradixA <> "" then
			hPrint(nieradixA, graph)
		elseif osobaA2 <> "" then
			hPrint(osobaA2, graph)
		else
			hPrint(LCase(nieradixA), graph)
		end if
		AktForm = 2
		' l is cleared before trapor and ileasp run; l1 and l2 are read only after those calls.
		l = 0
		trapor(graph)
		ileasp(graph)
		' ow is the row height and ok the column width. For example, l1 = 8 gives 396 / 12 = 33,
		' with 13 horizontal lines from 48 to 444.
		ow = 396 / (20 - l1)
		ok = 504 / (20 - l2)
		for i = 0 To 20 - l1
			hline(3, 48 + ow * i, 507, 48 + ow * i, graph)
		Next 
		for i = 0 To 20 - l2
			hline(3 + ok * i, 48, 3 + ok * i, 444.9, graph)
		Next 
		' When both sexes are k or m and they differ, cells 1..3 are outlined in colour 14 and
		' cells 4..6 in colour 12 with pen 3. Pen 1 and colour 16 are restored afterwards.
		if (seksusA = "k" or seksusA = "m") and (seksusB = "k" or seksusB = "m") and seksusA <> seksusB then
			hDraw(3)
			kredka(14)
			hline(3 + ok, 48 + ow, 3 + 3 * ok, 48 + ow, graph)
			hline(3 + ok, 48 + ow, 3 + ok, 48 + 3 * ow, graph)
			hline(3 + ok, 48 + 3 * ow, 3 + 3 * ok, 48 + 3 * ow, graph)
			hline(3 + 3 * ok, 48 + ow, 3 + 3 * ok, 48 + 3 * ow, graph)
			kredka(12)
			hline(3 + 4 * ok, 48 + 4 * ow, 3 + 6 * ok, 48 + 4 * ow, graph)
			hline(3 + 4 * ok, 48 + 4 * ow, 3 + 4 * ok, 48 + 6 * ow, graph)
			hline(3 + 4 * ok, 48 + 6 * ow, 3 + 6 * ok, 48 + 6 * ow,graph)
			hline(3 + 6 * ok, 48 + 4 * ow, 3 + 6 * ok, 48 + 6 * ow,graph)
			hDraw(1)
			kredka(16)
		end if
	End Sub
End Module
