' Loads a person or a town from random-access data files into the horoscope data form and works
' out the time zone and coordinates the form shows. Both combo boxes carry a record number in
' brackets at the end of each entry, which is parsed to read one record with FileGet. The handlers
' share form-level state: nom is 2 while a load runs and 0 after, osobyWczyt gates person
' selection while the list is refilled, and the tetka, sc and strefazap values carry the chosen
' zone between handlers and the zone buttons.
Option Explicit On
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form
	
	
    Private Sub cboTown_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTown.SelectedIndexChanged
		
		' Town selection is ignored when spb is 1, unless nieradixc is "Radix".
		If spb = 1 And nieradixc <> "Radix" Then Exit Sub
		On Error GoTo err_cmdSelect_Click
		cmdStrefyTowns1.Visible = False
		cmdStrefyTowns2.Visible = False
		cmdStrefyTowns3.Visible = False
		cmdStrefyTowns4.Visible = False
		cmdStrefyTowns5.Visible = False
		
		
		' nom stays at 2 while fields are filled, and is reset to 0 near the end.
		nom = 2
		txtStrefa.ReadOnly = True
		If okinfo = 0 Then schowajMiasto()
		
		
		' The record number sits in brackets at the end of the entry. For "Kraków [123]", Right 6
		' gives " [123]" and Mid 1..5 gives " [123". The loop then strips characters up to "[",
		' leaving "123". If there is no "[", num shrinks to empty and the next Right call raises
		' an error that the handler absorbs.
		num = Mid(Microsoft.VisualBasic.Right(cboTown.Text, 6), 1, 5)
		While Microsoft.VisualBasic.Left(num, 1) <> "["
			num = Microsoft.VisualBasic.Right(num, Microsoft.VisualBasic.Len(num) - 1)
		End While 
		CurrentRecord = CShort(Microsoft.VisualBasic.Right(num, Microsoft.VisualBasic.Len(num) - 1))
		FileGet(townsNum, objT, CurrentRecord)
		Towns = objT
		' bkod is the zero-based index of the same record.
		bkod = CurrentRecord - 1
		odkodujTown()
		
		txtStrefyTowns1.Visible = False
		txtStrefyTowns2.Visible = False
		txtStrefyTowns3.Visible = False
		txtStrefyTowns4.Visible = False
		txtStrefyTowns5.Visible = False
		If townWczyt = 1 Then
			' okinfo picks what is overwritten. At 0 the town name and coordinates are set, at 1
			' only the coordinates, and at 2 or more neither; the country is set in every case.
			If okinfo = 0 Then txtMiasto.Text = Trim(Towns.miasto)
			If okinfo < 2 Then
				txtDlugStopien.Text = Trim(Towns.stopnieDlug)
				txtDlugMinuty.Text = Trim(Towns.minutyDlug)
				txtWE.Text = Trim(Towns.dlugGeog)
				txtSzerStopien.Text = Trim(Towns.stopnieSzer)
				txtSzerMinuty.Text = Trim(Towns.minutySzer)
				txtNS.Text = Trim(Towns.szerGeog)
			End If
			txtPanstwo.Text = Trim(Towns.panstwo)
			' A strefa1 of "t" means strefa2 holds a value for tetka, and TabeleStref runs with
			' it. strefazap keeps the resulting sc so the branch below can restore it.
			If Trim(Towns.strefa1) = "t" Then
                tetkamiast = Trim(Towns.strefa2)
                tetka = tetkamiast
                zmiana = "n"
                TabeleStref()
                strefazap = sc
            Else
                tetkamiast = "0"
            End If
            
            
            
            ' The GMT box wins over the town's data. The next three cases apply only when y is
            ' 1884 or later, and y is set from the birth date when a person is loaded.
            If Me.chkGMT.Checked Then
                tetka = "n"
                sc = "0"
                zmiana = "n"
            ElseIf y >= 1884 And Trim(Towns.strefa1) = "t" Then
                tetka = Trim(Towns.strefa2)
                zmiana = "n"
                sc = strefazap
            ElseIf y >= 1884 And Trim(Towns.strefa1) <> vbNullString Then 
                tetka = "s"
                txtStrefa.Text = vbNullString
                sc = vbNullString
                cmdStrefyTowns1.Text = Trim(Towns.strefa1)
                cmdStrefyTowns1.Visible = cmdStrefyTowns1.Text <> vbNullString
                cmdStrefyTowns2.Text = Trim(Towns.strefa2)
                cmdStrefyTowns2.Visible = cmdStrefyTowns2.Text <> vbNullString
                cmdStrefyTowns3.Text = Trim(Towns.strefa3)
                cmdStrefyTowns3.Visible = cmdStrefyTowns3.Text <> vbNullString
                cmdStrefyTowns4.Text = Trim(Towns.strefa4)
                cmdStrefyTowns4.Visible = cmdStrefyTowns4.Text <> vbNullString
                cmdStrefyTowns5.Text = Trim(Towns.strefa5)
                cmdStrefyTowns5.Visible = cmdStrefyTowns5.Text <> vbNullString
                If cmdStrefyTowns1.Text <> vbNullString And cmdStrefyTowns2.Text = vbNullString And cmdStrefyTowns3.Text = vbNullString And cmdStrefyTowns4.Text = vbNullString And cmdStrefyTowns5.Text = vbNullString Then
                    sc = cmdStrefyTowns1.Text
                    strefazap = sc
                    cmdStrefyTowns1.Visible = False
                Else
                    MsgBox("Wybierz właściwą strefę czasową naciskając określający ją przycisk.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wybór strefy czasowej")
                    cmdStrefyTowns1.Focus()
                End If
            ElseIf y >= 1884 Then 
                If MsgBox("Strefa czasowa jest nieokreślona." & Chr(13) & Chr(10) & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenewich ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określenie strefy czasowej") = MsgBoxResult.Yes Then
                    ' This is the zone of the nearest 15° meridian, rounded half up. For 21°30',
                    ' 21.5 / 15 = 1.43, plus 0.5 gives 1.93, and Int gives 1. A W longitude is
                    ' taken as negative.
                    sc = CStr(Int(If(txtWE.Text = "W", -1, 1) * Convert.ToDouble(CType(txtDlugStopien.Value + txtDlugMinuty.Value / 60, Decimal) / 15) + 0.5))
                    tetka = "t"
                Else
                    sc = "0"
                    tetka = "n"
                End If
                zmiana = "0"
                strefazap = sc
            Else
                ' For years before 1884, "m" is stored as both sc and tetka. The person loader
                ' later treats a zone of "m" the same way.
                sc = "m"
                tetka = "m"
                zmiana = "0"
            End If
            
            
            
            ' Convert.ToByte needs each spinner value to be between 0 and 255. The result is
            ' decimal degrees: for 52°15' S, 52 + 15/60 = 52.25, negated to -52.25.
            l1m = Convert.ToByte(txtDlugStopien.Value)
            l2m = Convert.ToByte(txtDlugMinuty.Value)
            lm = l1m + l2m / 60
            If txtWE.Text = "W" Then lm = - lm
            b1m = Convert.ToByte(txtSzerStopien.Value)
            b2m = Convert.ToByte(txtSzerMinuty.Value)
            bm = b1m + b2m / 60
            If txtNS.Text = "S" Then bm = - bm
            
            
            
            txtStrefa.Text = sc
            tetkazap = tetka
            ' Resetting okinfo to 0 lets the next town selection fill every field again.
            okinfo = 0
        End If
        
        nom = 0
        
        Exit Sub
' Any runtime error above ends the handler here without a message.
err_cmdSelect_Click: 
        
    End Sub
    Private Sub cboOsoby_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOsoby.DropDown
		spis2 = "osoby"
		' The list is reloaded when another base is selected, when none has been loaded, or when
		' the text still holds the placeholder set on a list change. " alfabetyczny" is exactly
		' the 13 characters compared.
		If bazaWczyt(1) <> bazka Or bazaWczyt(1) = 0 Or Microsoft.VisualBasic.Left(cboOsoby.Text, 13) = " alfabetyczny" Or bazka = 0 Then 
			' osobyWczyt is 2 during the reload, so selection events raised while the list fills
			' are ignored. It becomes 1 afterwards, which enables them.
			osobyWczyt = 2
			matka = "dane"
			WczytSpisOsob()
			osobyWczyt = 1
			OkreślZmianę()
			' Storing bazka here lets later drop-downs skip the reload for the same base.
			bazaWczyt(1) = bazka
		End If
	End Sub
    Private Sub cboOsoby_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboOsoby.KeyPress
		
		Dim KeyAscii As Integer = Microsoft.VisualBasic.Asc(e.KeyChar)
		
        ' Enter loads the current entry directly. Zeroing the key and setting Handled keeps the
        ' Enter from reaching the control.
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboOsoby_SelectedIndexChanged(cboOsoby, New System.EventArgs())
        End If
		
		e.KeyChar = Chr(KeyAscii)
		If KeyAscii = 0 Then
            e.Handled = True
        End If
	End Sub
    Private Sub cboOsoby_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOsoby.SelectedIndexChanged
		
		
		
		
		
		
			On Error GoTo err_cmdSelect_Click
			' This runs only after the list has been fully loaded by the drop-down handler.
			If osobyWczyt <> 1 Then Exit Sub
			
			' Clearing spb re-enables town selection.
			spb = 0
			
			nom = 2
			schowajMiasto()
			schowajOsobe()
			
			' The last seven characters are taken here, one more than for towns, so up to five
			' digits fit between the brackets. For "Nowak Jan [1234]" this gives " [1234" and then
			' "1234". CShort still limits the number to 32767.
			num = Mid(Microsoft.VisualBasic.Right(cboOsoby.Text, 7), 1, 6)
			' A blank tail or a leading "." marks a damaged list line, and loading stops with a
			' request to run the list check.
			If Trim(num) = vbNullString Or Microsoft.VisualBasic.Left(Trim(cboOsoby.Text), 1) = "." Then
                MsgBox("Spis " & spistemat(0) & " wymaga sprawdzenia i korekty" & Chr(13) & Chr(10) & "Uruchom opcję menu Sprawdzenie i korekta spisów", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Błąd pliku spisu tematycznego")
                Exit Sub
            End If
            
            
            While Microsoft.VisualBasic.Left(num, 1) <> "["
                num = Microsoft.VisualBasic.Right(num, Microsoft.VisualBasic.Len(num) - 1)
            End While
            
            CurrentRecord = CShort(Microsoft.VisualBasic.Right(num, Microsoft.VisualBasic.Len(num) - 1))
            FileGet(BazaNum, objO, CurrentRecord)
            Osoby = objO
            ' A first character with code 0 means that field of the record was never written, so
            ' the record is rejected before any date is built from it.
            If Asc(Osoby.dzienur) = 0 Or Asc(Osoby.miesiacur) = 0 Or Asc(Osoby.rokur) = 0 Or Asc(Osoby.godzinaur) = 0 Or Asc(Osoby.minutyur) = 0 Or Asc(Osoby.miasto) = 0 Then
                MsgBox("Spis " & spistemat(0) & " wymaga sprawdzenia i korekty" & Chr(13) & Chr(10) & "Uruchom opcję menu Sprawdzenie i korekta spisów", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Błąd pliku spisu tematycznego")
                Exit Sub
            End If
            
            
            txtNazwisko.Text = Trim(Osoby.nazwisko)
            txtImie.Text = Trim(Osoby.imie)
            txtPlec.Text = Trim(Osoby.plec)
            ' An impossible stored date makes the DateTime constructor throw, which ends loading
            ' through the error handler.
            Data.Value = New System.DateTime(CInt(Osoby.rokur), CInt(Osoby.miesiacur), CInt(Osoby.dzienur))
            Czas.Value = New System.DateTime(CInt(Osoby.rokur), CInt(Osoby.miesiacur), CInt(Osoby.dzienur), CInt(Osoby.godzinaur), CInt(Osoby.minutyur), CInt(Osoby.sekundyur))
            
            If Trim(Osoby.panstwo) = "Polska" Then
                optPolskie.Checked = True
                mpol = "p"
            Else
                optZagraniczne.Checked = True
                mpol = "z"
            End If
            
            chkGMT.Checked = False
            gmtek = False
            
            
            txtMiasto.Text = Trim(Osoby.miasto)
            mt = Trim(txtMiasto.Text)
            txtPanstwo.Text = Trim(Osoby.panstwo)
            ptw = Trim(txtPanstwo.Text)
            
            txtDlugStopien.Text = Trim(Osoby.stopnieDlug)
            txtDlugMinuty.Text = Trim(Osoby.minutyDlug)
            txtWE.Text = Trim(Osoby.dlugGeog)
            txtSzerStopien.Text = Trim(Osoby.stopnieSzer)
            txtSzerMinuty.Text = Trim(Osoby.minutySzer)
            txtNS.Text = Trim(Osoby.szerGeog)
            txtStrefa.Text = Trim(Osoby.strefa)
            ' Here the spinner values are converted without the 0–255 byte limit used for towns.
            ' West and south are again negative.
            lm = Convert.ToDouble(txtDlugStopien.Value + txtDlugMinuty.Value / 60)
            If txtWE.Text = "W" Then lm = - lm
            bm = Convert.ToDouble(txtSzerStopien.Value + txtSzerMinuty.Value / 60)
            If txtNS.Text = "S" Then bm = - bm
            ' Each one-letter code selects a house system. Any other value, including blank, falls
            ' back to Placidus.
            If Trim(Osoby.sysdom) = "B" Then
                cboDomy.Text = "Bez domów"
            ElseIf Trim(Osoby.sysdom) = "L" Then 
                cboDomy.Text = "Alcabitius"
            ElseIf Trim(Osoby.sysdom) = "C" Then 
                cboDomy.Text = "Campanus"
            ElseIf Trim(Osoby.sysdom) = "K" Then 
                cboDomy.Text = "Koch"
            ElseIf Trim(Osoby.sysdom) = "O" Then 
                cboDomy.Text = "Porfiriusz"
            ElseIf Trim(Osoby.sysdom) = "R" Then 
                cboDomy.Text = "Regiomontanus"
            ElseIf Trim(Osoby.sysdom) = "T" Then 
                cboDomy.Text = "Topocentryczne"
            ElseIf Trim(Osoby.sysdom) = "A" Then 
                cboDomy.Text = "Równe od Asc"
            ElseIf Trim(Osoby.sysdom) = "M" Then 
                cboDomy.Text = "Równe od MC"
            Else
                cboDomy.Text = "Placidus"
            End If
            If Osoby.uni = "1" Then
                lblCzas.Text = "czas rzeczywisty"
            Else
                lblCzas.Text = "czas efemerydalny"
            End If
            If Osoby.koment = "t" Then
                ' The comment file name is built from name, date, time and town. The path is
                ' relative, so it is resolved against the current directory.
                kom = "koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & " " & Trim(Osoby.miasto)
                ' A missing comment file leaves the comment empty, and loading continues below.
                If System.IO.File.Exists(kom) AndAlso FileLen(kom) > 0 Then
                    FileNum = CByte(FreeFile())
                    FileOpen(FileNum, kom, OpenMode.Input)
                    ' Input reads one delimited field from the file into kom1.
                    Input(FileNum, kom1)
                    txtKomentarz.Text = kom1
                    FileClose(FileNum)
                    FileNum = 0
                Else
                    txtKomentarz.Text = ""
                    kom1 = ""
                End If
            Else
                txtKomentarz.Text = ""
                kom1 = ""
            End If
            ' These globals are filled from the pickers before werdatjul and the zone lookups are
            ' called.
            y = Data.Value.Year
            m = Data.Value.Month
            d = Data.Value.Day
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            nieradix = "Radix"
            nieradixc = nieradix
            zmiana = "n"
            werdatjul()
            znajdzTetkeMiasta()
            If tetka = "0" Then ZnajdzTabliceStrefy()
            ' tetkamiast keeps the looked-up value before a stored "m" zone overrides tetka.
            tetkamiast = tetka
            If txtStrefa.Text = "m" Then tetka = "m"
            
            nom = 0
            
            Exit Sub
err_cmdSelect_Click: 
            
    End Sub
    Private Sub cmdCzasZegarowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.Click
		chkGMT.Checked = False
		txtKomentarz.Text = vbNullString
		nom = 2
		dw = "z"
		schowajOsobe()
		' zegczas is called again after the option buttons are set, before strefazap is taken from
		' sc.
		zegczas()
		cboDomy.Text = sysd
		If mpol = "p" Then
			optPolskie.Checked = True
		Else
			optZagraniczne.Checked = True
		End If
		zegczas()
		strefazap = sc
		' Date and time are parsed back from formatted text. Data gets midnight of today, and Czas
		' gets the current time with seconds dropped.
		Data.Value = DateTime.Parse(Now.ToString ("d"))
		Czas.Value = DateTime.Parse(Now.ToString ("HH:mm"))
		txtMiasto.Text = mt
		txtPanstwo.Text = ptw
		txtDlugStopien.Text = Trim(l1m.ToString)
		' The minutes text is the two-character slice of ng at position 2*l2m+1. For l2m = 5, that
		' is characters 11 and 12.
		txtDlugMinuty.Text = Mid(ng, 2 * l2m + 1, 2)
		txtWE.Text = dg
		txtSzerStopien.Text = Trim(b1m.ToString)
		txtSzerMinuty.Text = Trim(b2m.ToString)
		txtNS.Text = sg
		txtStrefa.Text = sc
		lm = l1m + l2m / 60
		If dg = "W" Then lm = - lm
		zmiana = "n"
		werdatjul()
		nieradix = "Radix"
		nieradixc = nieradix
		nom = 0
		tetkamiast = tetka
	End Sub
    Private Sub cboSpisy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSpisy.SelectedIndexChanged
		
		
		
		
		
		
		
		
		
		wyraz = cboSpisy.Text
		' Reselecting the list that is already open does nothing.
		If wyraz <> spistemat(0) Then
			spistemat(0) = wyraz
			' An open base is closed and its file number reused. Otherwise a new number is taken.
			If BazaNum > 0 Then FileClose(BazaNum) Else BazaNum = CByte(FreeFile())
			bazadat = System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
			' The record length of 269 must equal the size of the records read into objO, or
			' FileGet would read misaligned data.
			FileOpen(BazaNum, bazadat, OpenMode.Random, , , 269)
			' osobyWczyt at 0 blocks person selection until the new list is loaded.
			osobyWczyt = 0
			matka = "dane"
			cboOsoby.Items.Clear()
			cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & spistemat(0)
			spisynum = CByte(FreeFile())
			' OpenMode.Output truncates Spisy.txt, so it holds only the name of the list just
			' chosen.
			FileOpen(spisynum, System.Windows.Forms.Application.StartupPath & "\Spisy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
			Print(spisynum, spistemat(0))
			
			FileClose(spisynum)
			cboSpisy.Text = spistemat(0)
			' Zeroing bazaWczyt(1) forces the next drop-down to reload the person list.
			bazaWczyt(1) = 0
			OkreślZmianę()
		End If
	End Sub
    Private Sub cmdNowaOsoba_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNowaOsoba.Click
		spb = 0
		nom = 0
		schowajMiasto()
		schowajOsobe()
		' A new person starts with editable name, sex and comment fields. The cleared date and
		' town are left to other handlers.
		txtKomentarz.ReadOnly = False
		txtImie.ReadOnly = False
		txtNazwisko.ReadOnly = False
		txtPlec.ReadOnly = False
		zmiana = "n"
		txtImie.Focus()
		nom = 0
	End Sub
    Private Sub cmdNoweMiasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNoweMiasto.Click
		' Town data cannot be edited while spb is 1.
		If spb = 1 Then
			MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Spis bieżący danych horoskopowych")
		Else
			
			nom = 0
			
			schowajMiasto()
			' The five zone text boxes are shown only for foreign towns.
			If optZagraniczne.Checked = True Then
				txtStrefyTowns1.Visible = True
				txtStrefyTowns2.Visible = True
				txtStrefyTowns3.Visible = True
				txtStrefyTowns4.Visible = True
				txtStrefyTowns5.Visible = True
			End If
			
			' tetka is "n" under GMT, as in the town loader. Otherwise it is emptied until a zone
			' is chosen.
			If Me.chkGMT.Checked Then
				tetka = "n"
			Else
				tetka = vbNullString
			End If
			If txtMiasto.Enabled Then txtMiasto.Focus()
			
			nom = 0
			spis2 = ""
		End If
	End Sub
    Private Sub cmdStrefyTowns1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStrefyTowns1.Click
		' The clicked button's zone becomes the town's zone. tetka "s" is recorded in all three
		' copies, and every zone button, including cmdStrefyTowns0, is hidden once the choice is
		' made.
		txtStrefa.Text = cmdStrefyTowns1.Text
		tetka = "s"
        tetkazap = tetka
        tetkamiast = tetka
        sc = Trim(txtStrefa.Text)
		scdek = sc
		
		cmdStrefyTowns0.Visible = False
		cmdStrefyTowns1.Visible = False
		cmdStrefyTowns2.Visible = False
		cmdStrefyTowns3.Visible = False
		cmdStrefyTowns4.Visible = False
		cmdStrefyTowns5.Visible = False
	End Sub
    Private Sub cmdStrefyTowns2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStrefyTowns2.Click
		' Same as the first zone button, using the second button's text.
		txtStrefa.Text = cmdStrefyTowns2.Text
		tetka = "s"
        tetkazap = tetka
        tetkamiast = tetka
        sc = Trim(txtStrefa.Text)
		scdek = sc
		
		cmdStrefyTowns0.Visible = False
		cmdStrefyTowns1.Visible = False
		cmdStrefyTowns2.Visible = False
		cmdStrefyTowns3.Visible = False
		cmdStrefyTowns4.Visible = False
		cmdStrefyTowns5.Visible = False
	End Sub
End Class
