' Appends a new place typed into the form to one of two random-access record files beside the
' program: Miasta.dat for Polish places (35-byte records) or Towns.dat for foreign ones (84-byte
' records). Once the user confirms, the open file is closed, copied to a .old backup and reopened,
' and an exact duplicate of name and coordinates stops the save. A time-zone table must then be
' known, from tetkamiast, from ZnajdzTabliceStrefy, or from zones the user enters. The shared
' Miasta or Towns record is filled, passed through kodujMiasto or kodujTown and written one past
' LastRecord. The file is then reopened to recount records, and the entry is added to whichever
' combo lists are loaded.
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form

	Private Sub cmdZapiszMiasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapiszMiasto.Click
		' Any runtime error, including the ones raised by the padding below, jumps to L1 and ends
		' in błąd().
		On Error GoTo L1

		If spb = 1 Then
			Beep()
			Exit Sub
		End If

		' Akcept is tested right after this call, so this call is what decides whether the entry
		' may be written.
		MozliwoscWpisuMiast()

		If Akcept = False Then
			Beep()
			Exit Sub
		End If


		If optPolskie.Checked = True Then
			result = MsgBox("Czy na pewno chcesz dopisać " & Trim(txtMiasto.Text) & " do spisu miejscowości polskich?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Dopisywanie miejscowości do spisu miejscowości polskich")
		Else
			result = MsgBox("Czy na pewno chcesz dopisać " & Trim(txtMiasto.Text) & " do spisu miast zagranicznych?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Dopisywanie miasta do spisu miast zagranicznych")
		End If


		' 6 is the Yes answer of MsgBox.
		If result = 6 Then
			Dim i As Short
			Dim ktory() As Integer
			Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

			If mpol = "p" Then
				' sprawdzamy, czy Miasto już nie istnieje 
				LastRecord = LastMiasta
				' The file is closed before FileCopy and reopened afterwards, so the .old copy
				' holds the contents from before this record is added.
				ReDim ktory(0)

				ktory(0) = miastaNum
				FileClose(ktory)
				FileCopy(Application.StartupPath & "\" & "Miasta.dat", Application.StartupPath & "\" & "Miasta.old")

				FileOpen(miastaNum, Application.StartupPath & "\" & "Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)

				' Only an exact match on the trimmed name and all four degree and minute values
				' counts as a duplicate, so the same name with other coordinates is still added.
				For i = 1 To LastRecord
					If Trim(miasto(i)) = Trim(txtMiasto.Text) And miastosd(i) = txtDlugStopien.Value And miastomd(i) = txtDlugMinuty.Value And miastoss(i) = txtSzerStopien.Value And miastoms(i) = txtSzerMinuty.Value Then
						MsgBox("Miejscowość " & Trim(miasto(i)) & "  " & miastosd(i) & "°" & Mid(ng, 2 * miastomd(i) + 1, 2) & "E " & miastoss(i) & "°" & Mid(ng, 2 * miastoms(i) + 1, 2) & "N znajduje się już w pliku miasta.dat", MsgBoxStyle.Exclamation, "Zapis nowej miejscowości")
						Me.Cursor = System.Windows.Forms.Cursors.Default
						Exit Sub
					End If
				Next i

			Else
				' sprawdzamy, czy town już nie istnieje 
				LastRecord = LastTowns
				ReDim ktory(0)
				ktory(0) = townsNum
				FileClose(ktory)
				FileCopy(Application.StartupPath & "\" & "Towns.dat", Application.StartupPath & "\" & "Towns.old")

				FileOpen(townsNum, Application.StartupPath & "\" & "Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
				For i = 1 To LastRecord
					' For foreign towns the country and the E/W and N/S letters must match as
					' well.
					If Trim(city(i)) = Trim(txtMiasto.Text) And Trim(cityp(i)) = Trim(txtPanstwo.Text) And citysd(i) = txtDlugStopien.Value And citymd(i) = txtDlugMinuty.Value And citydg(i) = txtWE.Text And cityss(i) = txtSzerStopien.Value And cityms(i) = txtSzerMinuty.Value And citysg(i) = txtNS.Text Then
						MsgBox("Miejscowość " & Trim(city(i)) & "  " & Trim(cityp(i)) & "  " & citysd(i) & "°" & Mid(ng, 2 * citymd(i) + 1, 2) & "'" & citydg(i) & " " & cityss(i) & "°" & Mid(ng, 2 * cityms(i) + 1, 2) & "'" & citysg(i) & "  znajduje się już w pliku towns.dat", MsgBoxStyle.Exclamation, "Zapis nowej miejscowości")
						Me.Cursor = System.Windows.Forms.Cursors.Default
						Exit Sub
					End If
				Next i
			End If

			If mpol = "p" Then

				' A zero value means no time-zone table is set for this place yet, so one is
				' looked for among nearby places.
				If (Val(tetkamiast) = 0) Then
					ZnajdzTabliceStrefy()
					swapString(tetka, tetkamiast)
					' If tetkamiast is still "0" after the search, no table was found and nothing
					' is written. Which message appears depends on tetka, sc and the year yp.
					If tetkamiast = "0" Then
						If tetka = "m" Or sc = "m" Or yp < 1884 Then
							MsgBox("Nie znaleziono tablicy stref czasowych miejscowości " & Trim(txtMiasto.Text) & Chr(13) _
								   & Chr(10) & "Aby dodać miejscowość do spisu, wprowadź datę powyżej roku 1883 (wprowadzenie stref czasowych) i wskaż najbliższą miejscowość ze spisu miejscowości, lub skorzystaj z opcji menu Spisy - Miejscowości polskie", MsgBoxStyle.Exclamation, "Zapis współrzędnych nowej miejscowości polskiej")
							Me.Cursor = System.Windows.Forms.Cursors.Default
							Exit Sub
						Else

							MsgBox("Nie znaleziono tablicy stref czasowych miejscowości " & Trim(txtMiasto.Text) & Chr(13) _
								   & Chr(10) & "Aby dodać miejscowość do spisu, wskaż najbliższą miejscowość ze spisu miejscowości lub zdefiniuj możliwe strefy czasowe." & Chr(13) _
								   & Chr(10) & "Możesz też skorzystać z opcji menu Spisy - Miejscowości polskie", MsgBoxStyle.Exclamation, "Zapis współrzędnych nowej miejscowości polskiej")
							Me.Cursor = System.Windows.Forms.Cursors.Default
							Exit Sub
						End If
					Else
						MsgBox("Tablicę stref czasowych miejscowości " & Trim(txtMiasto.Text) & " ustalono na podstawie analizy tablic stref pobliskich miejscowości", MsgBoxStyle.Information, "Zapis współrzędnych nowej miejscowości polskiej")
					End If
				End If
				' The new record goes just past the last one. A name longer than 24 characters
				' makes Space get a negative count, which raises an error and jumps to L1.
				CurrentRecord = LastRecord + 1
				Miasta.miasto = Trim(txtMiasto.Text) & Space(24 - Len(Trim(txtMiasto.Text)))
				' Each number picks a two-character slice of ng starting at position 2*value+1.
				' For example, 5 minutes takes characters 11 and 12.
				Miasta.stopnieDlug = Mid(ng, 2 * CByte(txtDlugStopien.Value) + 1, 2)
				Miasta.minutyDlug = Mid(ng, 2 * CByte(txtDlugMinuty.Value) + 1, 2)
				Miasta.stopnieSzer = Mid(ng, 2 * CByte(txtSzerStopien.Value) + 1, 2)
				Miasta.minutySzer = Mid(ng, 2 * CByte(txtSzerMinuty.Value) + 1, 2)
				Miasta.strefa = Trim(tetkamiast) & Space(3 - Len(Trim(tetkamiast)))
				' kodujMiasto gets the zero-based index of the new record through bkod. The same
				' value is set again before odkodujMiasto so that Miasta's fields can be read back
				' for the list entry.
				bkod = CurrentRecord - 1
				kodujMiasto()

				FilePut(miastaNum, Miasta, CurrentRecord)

				bkod = CurrentRecord - 1
				odkodujMiasto()
				If miastaWczyt = 1 Then
					spis1 = Trim(Miasta.miasto) & "  " & Trim(Miasta.stopnieDlug) & "°" & Trim(Miasta.minutyDlug) & "'E " & Trim(Miasta.stopnieSzer) & "°" & Trim(Miasta.minutySzer) & "'N  [" & Trim(CurrentRecord) & "]"
					cboMiasta.Items.Add(CObj(spis1))
					cboMiasta.Text = spis1
				End If

				ReDim ktory(0)


				ktory(0) = miastaNum
				FileClose(ktory)

				' Closing the file flushes the write. The record count is then recomputed from the
				' file size divided by the 35-byte record length.
				LastRecord = FileLen(Application.StartupPath & "\" & "Miasta.dat") / 35

				FileOpen(miastaNum, Application.StartupPath & "\" & "Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
				tranSpis = 1

				TransformujMiasta()
				MsgBox("Miejscowość " & Trim(txtMiasto.Text) & " została dopisana do pliku miasta.dat", MsgBoxStyle.Information, "Zapis współrzędnych nowej miejscowości polskiej")

			Else ' a jeżeli miejscowość studiujemy za granicą 
				If Val(tetkamiast) = 0 Then
					ptw = Trim(txtPanstwo.Text)

					' If zone buttons already carry values and spis2 names the towns list, those
					' zones are taken as they are and no search is run.
					If cmdStrefyTowns1.Text <> Nothing And (spis2 = "towns" Or spis2 = "town") Then
						strefa1 = cmdStrefyTowns1.Text
						strefa2 = cmdStrefyTowns2.Text
						strefa3 = cmdStrefyTowns3.Text
						strefa4 = cmdStrefyTowns4.Text
						strefa5 = cmdStrefyTowns5.Text
					Else
						ZnajdzTabliceStrefy()
					End If

					swapString(tetka, tetkamiast)

					If tetkamiast = "0" Then
						result = MsgBox("Nie znaleziono tablicy stref czasowych miejscowości " & Trim(txtMiasto.Text) & "  " & Trim(txtPanstwo.Text) & Chr(13) & Chr(10) & "Czy chesz wskazać najbliższą miejscowość ze spisu, by przyjąć jej strefy czasowe?" & Chr(13) & Chr(10) & "Ewentualnie sam możesz zdefiniować strefy czasowe lub skorzystać z opcji menu Spisy - Miejscowości zagraniczne", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zapis współrzędnych nowej miejscowości zagranicznej")
						Me.Cursor = System.Windows.Forms.Cursors.Default
						' On No, the five zone text boxes are shown so the user can type zones. On
						' Yes, focus moves to the loaded town list so a nearby town can be picked.
						' Either way, nothing is written yet.
						If result <> 6 Then
							txtStrefyTowns1.Visible = True
							txtStrefyTowns2.Visible = True
							txtStrefyTowns3.Visible = True
							txtStrefyTowns4.Visible = True
							txtStrefyTowns5.Visible = True
							txtStrefyTowns1.Focus()
							Exit Sub
						Else
							If townWczyt = 1 Then
								cboTown.Focus()
							Else
								cboTowns.Focus()
							End If
							okinfo = 2
							Exit Sub
						End If
					End If
				End If

				CurrentRecord = LastRecord + 1
				Towns.panstwo = Trim(txtPanstwo.Text) & Space(24 - Len(Trim(txtPanstwo.Text)))
				Towns.miasto = Trim(txtMiasto.Text) & Space(24 - Len(Trim(txtMiasto.Text)))
				' A degree entry of three characters, such as 123, is stored as its own text.
				' Shorter values get a leading space before the two-character slice, so the field
				' always has three characters.
				If Len(Trim(txtDlugStopien.Text)) > 2 Then
					Towns.stopnieDlug = Trim(txtDlugStopien.Value.ToString())
				Else
					Towns.stopnieDlug = " " & Mid(ng, 2 * CByte(txtDlugStopien.Value) + 1, 2)
				End If
				Towns.minutyDlug = Mid(ng, 2 * CByte(txtDlugMinuty.Value) + 1, 2)
				Towns.dlugGeog = Trim(txtWE.Text)
				Towns.stopnieSzer = Mid(ng, 2 * CByte(txtSzerStopien.Value) + 1, 2)
				Towns.minutySzer = Mid(ng, 2 * CByte(txtSzerMinuty.Value) + 1, 2)
				Towns.szerGeog = Trim(txtNS.Text)

				' When a zone-table number is known, strefa1 holds the marker "t" and strefa2
				' holds the number. Otherwise the five zone strings are padded to 5 characters
				' each.
				If Val(tetkamiast) > 0 Then
					Towns.strefa1 = "t    "
					Towns.strefa2 = Trim(tetkamiast) & Space(5 - Len(Trim(tetkamiast)))
				Else
					Towns.strefa1 = Trim(strefa1) & Space(5 - Len(Trim(strefa1)))
					Towns.strefa2 = Trim(strefa2) & Space(5 - Len(Trim(strefa2)))
					Towns.strefa3 = Trim(strefa3) & Space(5 - Len(Trim(strefa3)))
					Towns.strefa4 = Trim(strefa4) & Space(5 - Len(Trim(strefa4)))
					Towns.strefa5 = Trim(strefa5) & Space(5 - Len(Trim(strefa5)))
				End If
				If txtStrefa.Text <> Nothing Then
					cmdStrefyTowns0.Visible = False
					cmdStrefyTowns1.Visible = False
					cmdStrefyTowns2.Visible = False
					cmdStrefyTowns3.Visible = False
					cmdStrefyTowns4.Visible = False
					cmdStrefyTowns5.Visible = False
				End If

				' tetka becomes "m" or "n", or else takes the table number, depending on the zone
				' field and the GMT box.
				If txtStrefa.Text = "m" Then
					tetka = "m"
				ElseIf chkGMT.Checked = True Then
					tetka = "n"
				Else
					tetka = tetkamiast
				End If

				' Here LastRecord equals CurrentRecord-1, so kodujTown gets the same zero-based
				' index as the Polish branch.
				bkod = LastRecord
				kodujTown()

				FilePut(townsNum, Towns, LastRecord + 1)

				ReDim ktory(0)


				ktory(0) = townsNum
				FileClose(ktory)

				LastRecord = FileLen(Application.StartupPath & "\" & "Towns.dat") / 84

				FileOpen(townsNum, Application.StartupPath & "\" & "Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Towns))
				' bkod is unchanged since kodujTown, so this reads back the record just written
				' for the list text.
				odkodujTown()
				If townWczyt = 1 Then
					spis1 = Trim(Towns.miasto) & "  " & Trim(Towns.panstwo) & "  " & Trim(Towns.stopnieDlug) & "°" & Trim(Towns.minutyDlug) & "'" & Trim(Towns.dlugGeog) & " " & Trim(Towns.stopnieSzer) & "°" & Trim(Towns.minutySzer) & "'" & Trim(Towns.szerGeog) & "  [" & Trim(CurrentRecord) & "]"
					cboTown.Items.Add(CObj(spis1))
				End If
				If townsWczyt = 1 Then
					spis1 = Trim(Towns.panstwo) & "  " & Trim(Towns.miasto) & "  " & Trim(Towns.stopnieDlug) & "°" & Trim(Towns.minutyDlug) & "'" & Trim(Towns.dlugGeog) & " " & Trim(Towns.stopnieSzer) & "°" & Trim(Towns.minutySzer) & "'" & Trim(Towns.szerGeog) & "  [" & Trim(CurrentRecord) & "]"
					cboTowns.Items.Add(CObj(spis1))
				End If
				MsgBox("Miejscowość " & Trim(txtMiasto.Text) & "  " & Trim(txtPanstwo.Text) & " została dopisana do pliku towns.dat", MsgBoxStyle.Information, "Zapis współrzędnych nowej miejscowości zagranicznej")


				' The file is closed and reopened a second time so that LastRecord matches the
				' file again before TransformujTowns runs with tranSpis set.
				ReDim ktory(0)


				ktory(0) = townsNum
				FileClose(ktory)

				LastRecord = FileLen(Application.StartupPath & "\" & "Towns.dat") / 84

				FileOpen(townsNum, Application.StartupPath & "\" & "Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
				tranSpis = 1
				TransformujTowns()

			End If
			Me.Cursor = System.Windows.Forms.Cursors.Default
		End If

		Exit Sub
L1:
		błąd()
	End Sub


End Class
