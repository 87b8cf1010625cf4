' Saves a new person's horoscope record from the form and checks keyboard input in the form's
' entry boxes. The save handler first rejects incomplete or duplicate entries by scanning the
' fixed-length records of the current list file. It then fills the shared Osoby record from the
' text boxes and the Data and Czas values, and computes positions through wprowadz and wyliczpozy.
' After that it writes an optional comment file, appends the record, updates cboOsoby and copies
' the entry to zbiorczy through ZapiszZbiorczy. The KeyPress handlers enforce field lengths and
' allowed characters and move focus along a fixed entry order on Enter, steered by shared flags
' such as spb, mpol, nom and blokMsgBox.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form

	
    ''' <summary>
    ''' Checks run in this order: list type, required fields, duplicate scan, then user
    ''' confirmation. A failure at any of them returns before anything is written. Any runtime error
    ''' jumps to the handler at the end.
    ''' </summary>
    Private Sub cmdZapiszOsobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapiszOsobe.Click
        On Error GoTo ErrorHandler

        ' With spb set to 1, only entries whose nieradixc is "Radix" may be saved.
        If spb = 1 And nieradixc <> "Radix" Then
            MsgBox("Do spisów tematycznych można wprowadzać jedynie dane radix", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
            Exit Sub
        End If

        'sprawdza czy nie puste pole
        If txtMiasto.Text = "" Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Or txtStrefa.Text = "" Then
            ' Name, surname and sex are not required here; when empty they are padded with spaces
            ' before saving.
            MsgBox("Uzupełnij wprowadzane dane horoskopowe", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
            Exit Sub
        End If
        
        'pomiar liczby rekordów w bazie
        LastRecord = VB.FileSystem.FileLen(Application.StartupPath & "\osoby\" & spistemat(0) & ".dat") / 269

        'sprawdza czy rekord już nie istnieje w pliku
        For incr As Short = 1 To LastRecord
            ' The record count is the file size divided by the 269-byte record length, so a
            ' 2690-byte file gives LastRecord 10. Each record is read into objO and copied into
            ' Osoby for comparison.
            FileGet(BazaNum, objO, incr)
            Osoby = objO
            wyraz = Trim(Osoby.imie)
            ' A duplicate needs every listed field to match: text fields are trimmed and numeric
            ' ones go through Val, while dlugGeog and szerGeog are compared untrimmed. Seconds and
            ' the comment are not compared.
            If Trim(Osoby.nazwisko) = Trim(txtNazwisko.Text) And Trim(Osoby.imie) = Trim(txtImie.Text) And Val(Osoby.rokur) = Data.Value.Year And Val(Osoby.miesiacur) = Data.Value.Month And Val(Osoby.dzienur) = Data.Value.Day And Val(Osoby.godzinaur) = Czas.Value.Hour And Val(Osoby.minutyur) = Czas.Value.Minute And Trim(Osoby.miasto) = Trim(txtMiasto.Text) And Trim(Osoby.panstwo) = Trim(txtPanstwo.Text) And Val(Osoby.stopnieDlug) = txtDlugStopien.Value And Val(Osoby.minutyDlug) = txtDlugMinuty.Value And Osoby.dlugGeog = txtWE.Text And Val(Osoby.stopnieSzer) = txtSzerStopien.Value And Val(Osoby.minutySzer) = txtSzerMinuty.Value And Osoby.szerGeog = txtNS.Text And Val(Osoby.strefa) = Val(txtStrefa.Text) And Trim(Osoby.plec) = Trim(txtPlec.Text) Then
                MsgBox("Dane horoskopowe " & Trim(txtImie.Text) & " " & Trim(txtNazwisko.Text) & " znajdują się już w pliku " & spistemat(0) & ".dat", MsgBoxStyle.Exclamation, "Zapis nowych danych horoskopowych")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

        Next incr

        ' Nothing is written unless the answer is Yes.
        result = MsgBox("Czy na pewno chcesz dopisać do spisu dane horoskopowe " & Trim(txtImie.Text) & " " & Trim(txtNazwisko.Text) & " ?", vbYesNo + vbQuestion, "Zapis nowych danych horoskopowych")

        If result = vbYes Then

            'dopisanie do pliku
            If txtKomentarz.Text = "horoskop zrektyfikowany" Then
                ' Answering No clears the comment box, so the later check stores koment "n" and
                ' writes no comment file.
                result = MsgBox("Czy zapisać informację o rektyfikacji horoskopu ?", vbYesNo + vbQuestion, "Rektyfikacja horoskopu")
                If result = vbNo Then
                    txtKomentarz.Text = Nothing
                End If
            ElseIf txtKomentarz.Text = "horoskop zrelokowany" Then
                result = MsgBox("Czy zapisać informację o relokacji horoskopu ?", vbYesNo + vbQuestion, "Relokacja horoskopu")
                If result = vbNo Then
                    txtKomentarz.Text = Nothing
                End If
            End If
            
            ' Empty fields are filled with spaces to the same widths the KeyPress handlers allow:
            ' 24 for surname, city and country, and 25 for first name.
            If txtNazwisko.Text = Nothing Then txtNazwisko.Text = Space(24)
            Osoby.nazwisko = txtNazwisko.Text
            If txtImie.Text = Nothing Then txtImie.Text = Space(25)
            Osoby.imie = txtImie.Text
            Osoby.rokur = Str(Data.Value.Year)
            ' Each date and time part is a two-character slice of ng starting at position 2n+1.
            ' For example, month 3 takes characters 7 and 8, and minute 0 takes characters 1 and
            ' 2.
            Osoby.miesiacur = Mid(ng, 2 * Data.Value.Month + 1, 2)
            Osoby.dzienur = Mid(ng, 2 * Data.Value.Day + 1, 2)
            Osoby.godzinaur = Mid(ng, 2 * Czas.Value.Hour + 1, 2)
            Osoby.minutyur = Mid(ng, 2 * Czas.Value.Minute + 1, 2)
            Osoby.sekundyur = Mid(ng, 2 * Czas.Value.Second + 1, 2)
            If txtMiasto.Text = Nothing Then txtMiasto.Text = Space(24)
            Osoby.miasto = txtMiasto.Text
            If txtPanstwo.Text = Nothing Then txtPanstwo.Text = Space(24)
            Osoby.panstwo = txtPanstwo.Text
            Osoby.stopnieDlug = txtDlugStopien.Text
            Osoby.minutyDlug = txtDlugMinuty.Text
            Osoby.dlugGeog = txtWE.Text
            Osoby.stopnieSzer = txtSzerStopien.Text
            Osoby.minutySzer = txtSzerMinuty.Text
            Osoby.szerGeog = txtNS.Text
            Osoby.strefa = txtStrefa.Text
            If txtPlec.Text = Nothing Then txtPlec.Text = " "
            Osoby.plec = txtPlec.Text

            'wyliczenie planet
            wprowadz()

            ' In VB, True converts to -1, so incr - 2 * (incr > 12) equals incr for 1 to 12 and
            ' incr + 2 for 13 to 15. For example, incr 13 reads s(15), so s(13) and s(14) are
            ' never used here.
            For incr As Short = 1 To 15
                x0 = s(incr - 2 * (incr > 12))
                wyliczpozy(incr)
            Next incr

            ' Slots 16 to 21 take their input from x(1) to x(6).
            For incr As Short = 16 To 21
                x0 = x(incr - 15)
                wyliczpozy(incr)
            Next incr

            'zapis planet
            Osoby.slonce = plan(1)
            ' Fields follow the index order of the two loops above: 1 to 15 for the bodies, then
            ' 16 to 21 for dom1 to dom6.
            Osoby.ksiezyc = plan(2)
            Osoby.merkury = plan(3)
            Osoby.wenus = plan(4)
            Osoby.mars = plan(5)
            Osoby.ceres = plan(6)
            Osoby.jowisz = plan(7)
            Osoby.saturn = plan(8)
            Osoby.uran = plan(9)
            Osoby.neptun = plan(10)
            Osoby.pluton = plan(11)
            Osoby.eris = plan(12)
            Osoby.wezel = plan(13)
            Osoby.lilith = plan(14)
            Osoby.chiron = plan(15)
            Osoby.dom1 = plan(16)
            Osoby.dom2 = plan(17)
            Osoby.dom3 = plan(18)
            Osoby.dom4 = plan(19)
            Osoby.dom5 = plan(20)
            Osoby.dom6 = plan(21)


            'oznaczenie systemu domów
            If bezdom = "t" Then
                ' bezdom "t" takes precedence over any house system. An sd value not listed here
                ' gives sysdom no new value in this block.
                Osoby.sysdom = "B"
            ElseIf sd = "Placidus" Then
                Osoby.sysdom = "P"
            ElseIf sd = "Alcabitius" Then
                Osoby.sysdom = "L"
            ElseIf sd = "Campanus" Then
                Osoby.sysdom = "C"
            ElseIf sd = "Koch" Then
                Osoby.sysdom = "K"
            ElseIf sd = "Porfiriusz" Then
                Osoby.sysdom = "O"
            ElseIf sd = "Regiomontanus" Then
                Osoby.sysdom = "R"
            ElseIf sd = "Równe od Asc" Then
                Osoby.sysdom = "A"
            ElseIf sd = "Równe od MC" Then
                Osoby.sysdom = "M"
            End If

            'komentarz
            If txtKomentarz.Text <> "" And Strings.Left(txtKomentarz.Text, 9) <> "komentarz" Then
                ' Text beginning with "komentarz" counts as no comment. The file name joins
                ' surname, first name, birth day-month-year, hour-minute and city, and Output mode
                ' replaces any existing file of that name.
                Osoby.koment = "t"
                FileNum = FreeFile()
                kom = Application.StartupPath & "\koment\" & Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & " " & Osoby.dzienur & "-" & Osoby.miesiacur & "-" & Trim(Osoby.rokur) & " " & Osoby.godzinaur & "-" & Osoby.minutyur & " " & Trim(Osoby.miasto)
                ' SprawdzKom runs after kom is built and before the file is opened.
                SprawdzKom()
                FileOpen(FileNum, kom, OpenMode.Output)
                PrintLine(FileNum, txtKomentarz.Text)
                FileClose(FileNum)
                FileNum = Nothing
            Else
                Osoby.koment = "n"
            End If

            'uniwersalność
            Osoby.uni = unic

            'dopisanie do bazy ogólnej
            FilePut(BazaNum, Osoby, LastRecord + 1)

            ' The record has just been appended at LastRecord + 1, one past the records counted
            ' before the duplicate scan. When osobyWczyt is 1, that number becomes CurrentRecord
            ' and also ends the list entry in brackets.
            If osobyWczyt = 1 Then
                'aktualizacja nr bieżącego rekordu
                CurrentRecord = LastRecord + 1

                ' With mpol "p" the list entry leaves out the country, matching txtMiasto's Enter,
                ' which skips the country box.
                If mpol = "p" Then
                    spis1 = Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & "  " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & "  " & Trim(Osoby.miasto) & "  [" & Trim(CurrentRecord) & "]"
                Else
                    spis1 = Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & "  " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & "  " & Trim(Osoby.miasto) & "  " & Trim(Osoby.panstwo) & "  [" & Trim(CurrentRecord) & "]"
                End If

                cboOsoby.Items.Add(spis1)
                cboOsoby.Text = spis1
                ' wyraz is only used in the final confirmation message.
                wyraz = Trim(Osoby.imie) & " " & Trim(Osoby.nazwisko)
            Else
                wyraz = Trim(txtImie.Text) & " " & Trim(txtNazwisko.Text)
            End If

            'dopisanie do zbiorczy.dat
            If LCase(spistemat(0)) <> "zbiorczy" Then
                ' Entries saved to any list other than zbiorczy are also copied there. The LCase
                ' comparison makes the name check case-insensitive.
                ZapiszZbiorczy()
                MsgBox("Dane horoskopowe " & wyraz & " zostały dopisane do pliku " & spistemat(0) & ".dat i zbiorczy.dat", MsgBoxStyle.Information, "Zapis nowych danych horoskopowych")
            Else
                MsgBox("Dane horoskopowe " & wyraz & " zostały dopisane do pliku " & spistemat(0) & ".dat", MsgBoxStyle.Information, "Zapis nowych danych horoskopowych")
            End If

            
            ' The cursor is reset only on this path and on the duplicate exit.
            Me.Cursor = Cursors.Default
        End If

        Exit Sub

' Errors from file reads, writes or the comment file all land here and are passed to błąd.
ErrorHandler:
        błąd()
	End Sub
	
	''' <summary>
	''' Enter moves to the surname box. Input stops at 25 characters, the first-name width used when
	''' saving, though backspace still passes.
	''' </summary>
	Private Sub txtImie_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtImie.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = Keys.Enter Then
            e.Handled = True
            txtNazwisko.Focus()
            Exit Sub
        End If
		If Len(txtImie.Text) = 25 And KeyAscii <> Keys.Back Then
            MsgBox("Imię nie może składać się z więcej jak 25 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego imienia")
			KeyAscii = 0
		End If
		e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' blokMsgBox is cleared each time this box gets focus, as in txtPanstwo and txtStrefyTowns1.
	''' </summary>
	Private Sub txtMiasto_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMiasto.Enter
		blokMsgBox = False
	End Sub
	
	''' <summary>
	''' Enter on an empty box keeps focus here. Otherwise it moves to the country box, or straight
	''' to longitude degrees when mpol is "p". With spb at 1 every other key is refused, and a
	''' read-only box points the user to cmdNoweMiasto.
	''' </summary>
	Private Sub txtMiasto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = Keys.Enter Then
            If txtMiasto.Text = Nothing Then
                txtMiasto.Focus()
                Exit Sub
            Else
                If mpol = "p" Then
                    e.Handled = True
                    txtDlugStopien.Focus()
                Else
                    e.Handled = True
                    txtPanstwo.Focus()
                End If
                Exit Sub
            End If
        End If
        
        If spb = 1 Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
            e.Handled = True
            Exit Sub
        End If

		If txtMiasto.ReadOnly = True Then
            MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowe miasto""", MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
			cmdNoweMiasto.Focus()
		Else
            If Len(txtMiasto.Text) = 24 And KeyAscii <> Keys.Back Then
                MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanej miejscowości")
                KeyAscii = 0
                txtMiasto.Focus()
            End If
        End If

        e.KeyChar = Chr(KeyAscii)
		' nom is set for every key that reaches this point, including keys just refused for
		' length.
		nom = 1 'zmienna kontrolna plików
        If KeyAscii = 0 Then
            e.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Enter moves to the sex box. The surname is limited to 24 characters, with backspace allowed.
	''' </summary>
	Private Sub txtNazwisko_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNazwisko.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = Keys.Enter Then
            e.Handled = True
            txtPlec.Focus()
            Exit Sub
        End If
        
        If Len(txtNazwisko.Text) = 24 And KeyAscii <> Keys.Back Then
            MsgBox("Nazwisko nie może składać się z więcej jak 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego nazwiska")
            KeyAscii = 0
        End If

		e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' Enter is swallowed, and only N, S (in either case) and backspace pass. UCase stores the
	''' letter in upper case and leaves backspace unchanged.
	''' </summary>
	Private Sub txtNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
        Else
            If UCase(Chr(KeyAscii)) <> "N" And UCase(Chr(KeyAscii)) <> "S" And KeyAscii <> Keys.Back Then
                MsgBox("Można wprowadzić jedynie literę N lub S", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
			End If
		End If
		e.KeyChar = UCase(Chr(KeyAscii))
        If KeyAscii = 0 Then
            e.Handled = True
		End If
	End Sub

	
	Private Sub txtPanstwo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPanstwo.Enter
		blokMsgBox = False
	End Sub
	
	''' <summary>
	''' Enter is swallowed and focus moves to longitude degrees. The country is limited to 24
	''' characters.
	''' </summary>
	Private Sub txtPanstwo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
			txtDlugStopien.Focus()
        Else
            If Len(txtPanstwo.Text) = 24 And KeyAscii <> Keys.Back Then
                MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego państwa")
                KeyAscii = 0
                txtPanstwo.Focus()
            End If
        End If

        e.KeyChar = Chr(KeyAscii)
		nom = 1 'zmienna kontrolna plików
        If KeyAscii = 0 Then
            e.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' A single k or m in either case is accepted and focus moves to Data at once. Enter also moves
	''' there without typing anything. Any other key except backspace is refused.
	''' </summary>
	Private Sub txtPlec_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPlec.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
		If KeyAscii = 13 Then
			KeyAscii = 0
            Data.Focus()
        Else
            If LCase(Chr(KeyAscii)) = "m" Or LCase(Chr(KeyAscii)) = "k" Then
                Data.Focus()
            Else
                If KeyAscii <> Keys.Back Then
                    MsgBox("W polu tekstowym płci można wpisać jedynie litery k lub m oraz użyć klawisze Tab lub Enter.", MsgBoxStyle.Exclamation, "Użycie znaków w formularzu wprowadzania danych")
                    KeyAscii = 0
                End If
            End If
		End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
		End If
	End Sub
	
	''' <summary>
	''' When okinfo is 2, focus entering the zone box is sent to the city combo that matches the
	''' selected option, so the box cannot be typed in.
	''' </summary>
	Private Sub txtStrefa_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefa.Enter
		If okinfo = 2 And optPolskie.Checked = True Then
            cboMiasta.Focus()
        ElseIf okinfo = 2 And optZagraniczne.Checked = True Then
            cboTowns.Focus()
		End If
	End Sub
	
	''' <summary>
	''' tetka is set to "s" on every key. Allowed keys are digits 48 to 57, minus 45, period 46,
	''' comma 44 and backspace. A comma becomes a period, so typing "1,5" gives "1.5". This matters
	''' because Val, used in the duplicate check, reads only a period as the decimal separator:
	''' Val("1,5") is 1.
	''' </summary>
	Private Sub txtStrefa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefa.KeyPress
		Dim KeyAscii As Integer = Asc(e.KeyChar)
        tetka = "s"
        ' Enter on an empty box keeps focus here; otherwise focus moves to cmdWykreslHoroskop.
        If KeyAscii = Keys.Enter Then
            KeyAscii = 0
            'sprawdza czy nie puste pole
            If txtStrefa.Text = Nothing Then
                txtStrefa.Focus()
            Else
                cmdWykreslHoroskop.Focus()
            End If
            'tylko cyfry, minus i kropka
        ElseIf KeyAscii <> Keys.Back And KeyAscii <> 45 And KeyAscii <> 46 And KeyAscii <> 44 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            'sprawdza czy nie przecinek zamiast kropki
        ElseIf KeyAscii = 44 Then
            KeyAscii = 46
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Focus entering this box clears blokMsgBox, the same as in the city and country boxes.
    ''' </summary>
    Private Sub txtStrefyTowns1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefyTowns1.Enter
        blokMsgBox = False
    End Sub
End Class
