' Builds the text lists shown in combo boxes: a list of horoscope records read from a
' random-access data file, and two lists of foreign towns built from in-memory city arrays.
' WczytSpisOsob reads records one by one, blanks unwritten fields and formats each record into a
' line that ends with its record number. WczytSpisTown and WczytSpisTowns format the same city
' data, one with the city first and one with the country first, and pick the target form from
' ojciec. All three share CurrentRecord and LastRecord, open their file only when its handle is
' zero, and report the result through a 0/1 loaded flag.
Partial Module Proced

    Sub WczytSpisOsob()
        Dim linia As String

        ' The file path is the startup folder, the osoby subfolder and the first entry of
        ' spistemat, with a .dat extension.
        bazadat = Application.StartupPath & "\osoby\" & spistemat(0) & ".dat"
        ' The record count is the file length divided by the fixed 269-byte record size, rounded
        ' by CShort. For example, a 2690-byte file gives 10 records.
        LastRecord = CShort(FileLen(bazadat) / 269)
        ' For an empty file, the warning appears only when the caller is frmDane, but the loaded
        ' flag is cleared in every case.
        If LastRecord = 0 Then
            If matka = "dane" Then
                Beep()
                MsgBox("Baza danych horoskopowych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie danych horoskopowych")
                frmDane.cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " & spistemat(0)
            End If
            osobyWczyt = 0
            Exit Sub
        End If
        ' A zero handle means the file is not open yet. Once opened, the file stays open for later
        ' calls, in shared random access with the record length taken from the Osoby structure.
        If BazaNum = 0 Then
            BazaNum = FreeFile()
            FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Osoby))
        End If

        ' FileGet numbers records from 1, so the loop runs from 1 through LastRecord.
        CurrentRecord = 1
        If matka = "dane" Then
            frmDane.cboOsoby.Text = "  wczytuję alfabetyczny spis danych horoskopowych"
            frmDane.cboOsoby.Refresh()
        End If
        Do While CurrentRecord <= LastRecord
            FileGet(BazaNum, objO, CurrentRecord) 'wczyt. objO
            Osoby = CType(objO, OsobyInfo) 'przekształcenie na args struct
            ' A field whose first character is NUL comes from a never-written slot. It is replaced
            ' with spaces of that field's width, so Trim later gives empty text instead of control
            ' characters.
            If Asc(Osoby.nazwisko) = 0 Then Osoby.nazwisko = Space(24)
            If Asc(Osoby.imie) = 0 Then Osoby.imie = Space(25)
            If Asc(Osoby.dzienur) = 0 Then Osoby.dzienur = Space(2)
            If Asc(Osoby.miesiacur) = 0 Then Osoby.miesiacur = Space(2)
            If Asc(Osoby.rokur) = 0 Then Osoby.rokur = Space(5)
            If Asc(Osoby.godzinaur) = 0 Then Osoby.godzinaur = Space(2)
            If Asc(Osoby.minutyur) = 0 Then Osoby.minutyur = Space(2)
            If Asc(Osoby.miasto) = 0 Then Osoby.miasto = Space(24)
            If Asc(Osoby.panstwo) = 0 Then Osoby.panstwo = Space(24)
            ' The country is left out for Polska. Every line ends with the record number in
            ' brackets, so a chosen line can be traced back to its record.
            If Trim(Osoby.panstwo) = "Polska" Then
                linia = Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & _
                       "  " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & "  " & Trim(Osoby.miasto) & "  [" & Trim(CurrentRecord.ToString()) & "]" 'wiersz wczyt. rekordu
            Else
                linia = Trim(Osoby.nazwisko) & " " & Trim(Osoby.imie) & "  " & Trim(Osoby.dzienur) & "." & Trim(Osoby.miesiacur) & "." & Trim(Osoby.rokur) & _
                      "  " & Trim(Osoby.godzinaur) & ":" & Trim(Osoby.minutyur) & "  " & Trim(Osoby.miasto) & "  " & Trim(Osoby.panstwo) & "  [" & Trim(CurrentRecord.ToString()) & "]" 'wiersz wczyt. rekordu
            End If
            If matka = "dane" Then frmDane.cboOsoby.Items.Add(linia) 'wyśw. rekordu
            CurrentRecord += 1
        Loop
        ' LastRecord is above zero here, so the combo has at least one item to show as its text.
        If matka = "dane" Then
            frmDane.cboOsoby.Text = CStr(frmDane.cboOsoby.Items(0))
            bazaWczyt(1) = bazka
        End If
        ' The flag is set to 1 even when matka is not "dane" and no combo was filled.
        osobyWczyt = 1 'flaga 1- wczytano
    End Sub

    Sub WczytSpisTown()
        Dim linia As String

        CurrentRecord = 1
        ' The town list is taken from the city arrays, indexed 1 through LastTowns, and not from
        ' Towns.dat itself.
        LastRecord = LastTowns
        If LastRecord = 0 Then
            Beep()
            MsgBox("Baza miast i państw zagranicznych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie miast zagranicznych")
            townWczyt = 0
            Exit Sub
        End If
        ' Towns.dat is opened lazily in the same way as the horoscope file, and townsNum keeps the
        ' handle for later calls.
        If townsNum = 0 Then
            townsNum = FreeFile()
            FileOpen(townsNum, Application.StartupPath & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Towns))
        End If

        ' For miastaMR, items are added below, but no loading text is shown first.
        If ojciec = "dane" Then
            frmDane.cboTown.Text = "  wczytuję spis miast i państw zagranicznych"
            frmDane.cboTown.Refresh()
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboTown.Text = "  wczytuję spis miast i państw zagranicznych"
            frmMiasta.cboTown.Refresh()
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboTown.Text = "  wczytuję spis miast i państw zagranicznych"
            frmMiastaDMR.cboTown.Refresh()
        End If

        spis0 = ""
        Do While CurrentRecord <= LastRecord
            ' Each line reads city, country, then two coordinate groups of the form
            ' degrees°minutes'letter, then [record number]. For example, values 52, 14 and a
            ' letter give 52°14' followed by that letter.
            linia = Trim(city(CurrentRecord)) & "  " & Trim(cityp(CurrentRecord)) & "  " & Trim(citysd(CurrentRecord).ToString) & "°" & Trim(citymd(CurrentRecord).ToString) & "'" & Trim(citydg(CurrentRecord)) & _
                " " & Trim(cityss(CurrentRecord).ToString) & "°" & Trim(cityms(CurrentRecord).ToString) & "'" & Trim(citysg(CurrentRecord)) & "  [" & Trim(CurrentRecord.ToString()) & "]" 'wiersz wczyt. rekordu
            If ojciec = "dane" Then
                frmDane.cboTown.Items.Add(linia) 'wyśw. rekordu
            ElseIf ojciec = "miasta" Then
                frmMiasta.cboTown.Items.Add(linia) 'wyśw. rekordu
            ElseIf ojciec = "miastaDMR" Then
                frmMiastaDMR.cboTown.Items.Add(linia) 'wyśw. rekordu
            ElseIf ojciec = "miastaMR" Then
                frmMiastaMR.cboTown.Items.Add(linia)
            End If
            CurrentRecord += 1
        Loop

        ' If ojciec matches none of the four forms, no items are added and the flag is still set
        ' to 1.
        If ojciec = "dane" Then
            frmDane.cboTown.Text = CStr(frmDane.cboTown.Items(0))
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboTown.Text = CStr(frmMiasta.cboTown.Items(0))
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboTown.Text = CStr(frmMiastaDMR.cboTown.Items(0))
        ElseIf ojciec = "miastaMR" Then
            frmMiastaMR.cboTown.Text = CStr(frmMiastaMR.cboTown.Items(0))
        End If
        townWczyt = 1 'flaga 1- wczytano
    End Sub

    ''' <summary>
    ''' Works like WczytSpisTown, but fills the cboTowns combos and sets townsWczyt instead of
    ''' townWczyt.
    ''' </summary>
    Sub WczytSpisTowns()
        Dim linia As String

        CurrentRecord = 1
        LastRecord = LastTowns
        If LastRecord = 0 Then
            Beep()
            MsgBox("Baza państw i miast zagranicznych jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie miast zagranicznych")
            townsWczyt = 0
            Exit Sub
        End If
        If townsNum = 0 Then
            townsNum = FreeFile()
            FileOpen(townsNum, Application.StartupPath & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Towns))
        End If

        If ojciec = "dane" Then
            frmDane.cboTowns.Text = "  wczytuję spis państw i miast zagranicznych"
            frmDane.cboTowns.Refresh()
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboTowns.Text = "  wczytuję spis państw i miast zagranicznych"
            frmMiasta.cboTowns.Refresh()
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboTowns.Text = "  wczytuję spis państw i miast zagranicznych"
            frmMiastaDMR.cboTowns.Refresh()
        End If

        Do While CurrentRecord <= LastRecord
            ' The country comes before the city here, which is the only change from the line
            ' format in WczytSpisTown.
            linia = Trim(cityp(CurrentRecord)) & "  " & Trim(city(CurrentRecord)) & "  " & Trim(citysd(CurrentRecord).ToString) & "°" & Trim(citymd(CurrentRecord).ToString) & "'" & Trim(citydg(CurrentRecord)) & _
                " " & Trim(cityss(CurrentRecord).ToString) & "°" & Trim(cityms(CurrentRecord).ToString) & "'" & Trim(citysg(CurrentRecord)) & "  [" & Trim(CurrentRecord.ToString()) & "]" 'wiersz wczyt. rekordu
            If ojciec = "dane" Then
                frmDane.cboTowns.Items.Add(linia) 'wyśw. rekordu
            ElseIf ojciec = "miasta" Then
                frmMiasta.cboTowns.Items.Add(linia) 'wyśw. rekordu
            ElseIf ojciec = "miastaDMR" Then
                frmMiastaDMR.cboTowns.Items.Add(linia) 'wyśw. rekordu
            ElseIf ojciec = "miastaMR" Then
                frmMiastaMR.cboTowns.Items.Add(linia)
            End If
            CurrentRecord += 1
        Loop

        If ojciec = "dane" Then
            frmDane.cboTowns.Text = CStr(frmDane.cboTowns.Items(0))
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboTowns.Text = CStr(frmMiasta.cboTowns.Items(0))
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboTowns.Text = CStr(frmMiastaDMR.cboTowns.Items(0))
        ElseIf ojciec = "miastaMR" Then
            frmMiastaMR.cboTowns.Text = CStr(frmMiastaMR.cboTowns.Items(0))
        End If
        townsWczyt = 1 'flaga 1- wczytano
    End Sub

End Module
