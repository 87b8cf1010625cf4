''' <summary>
''' Checks the program's own files at startup and shows the resulting messages. odczyt reads encoded
''' values from two record files that must already be open on pliknum and pliknum1, and compares
''' them with short strings read from a temporary copy of the executable and with the executable's
''' size and timestamp; each mismatch leaves a message in wyraz0 to wyraz4, wyraz6 or wyrazLong.
''' porownaj then shows the first such message, and only when all are clear does it go on to report
''' or restore the city lists, time-zone files, aspect file, planetki.dat and thematic lists. The
''' decoders odczytaj, odczytajLiczbe and odczytajLong return their results through the shared
''' variables sumaString, suma and sumaLong, so each result must be copied before the next call.
''' roboczySlonce sums a time series into p(1), and the last two routines set description flags and
''' rebuild lists.
''' </summary>
Module Roboczy
    ''' <summary>
    ''' Once porownaj sets this flag it is never cleared in this module, so the messages and list
    ''' repairs in porownaj run only on the first call; later calls only reach the flag resets at
    ''' its end.
    ''' </summary>
    Private blokMsgBox As Boolean = False

    Public Sub odczyt()
        Dim numer As Byte, i1, i2 As Integer
        Dim napis, napisAst1, napisAst2, napisAst3, napisAst4 As String
        ' In Binary mode FileGet reads as many bytes as the target string already holds, so
        ' presetting napis to seven spaces makes each read below take exactly seven bytes.
        napisAst1 = "       " : napis = "       " : napisAst2 = "        " : napisAst3 = "       " : napisAst4 = "       "
        numer = FreeFile()
        ' Cleared so that only errors from this run collect here; odczytajLong may already write
        ' into it during the calls below.
        wyraz6 = Nothing
        'tworzona jest kopia pliku exe
        FileCopy(Application.StartupPath + "\Astrolog 4.2_Demo.exe", Application.StartupPath + "\ast.dat")
        'Otwierany jest plik kopia exe
        FileOpen(numer, Application.StartupPath + "\ast.dat", OpenMode.Binary, OpenAccess.Default, OpenShare.Default, -1)
        'odczyt sumy kontrolnej 2
        odczytajLong(2)
        'jesli udany to wczytaj jako rekord 2
        If sumaLong > 0 Then
            ' The decoded value of record 2 is used as a byte position inside the executable copy,
            ' and seven bytes are read from that position into napis.
            FileGet(numer, napis, sumaLong)
        Else
            ' Appends with a line break if odczytajLong has already stored text here. Returning at
            ' this point skips every later check, so the wyraz fields that porownaj tests keep
            ' whatever values they held before.
            If wyraz6 <> Nothing Then wyraz6 += vbCrLf + "Błąd odczytu sumy kontrolnej 2" Else wyraz6 = "Błąd odczytu sumy kontrolnej 2"
            Exit Sub
        End If
        '2-rekord
        wyraz = sumaLong.ToString 'test chowany w pliku
        napisAst1 = napis
        'odczyt sumy kontrolnej do dataAstro
        odczytajLong(4)
        ' Records 4, 12 and 6 follow the same pattern: each gives the position of another
        ' seven-byte string in the executable copy.
        FileGet(numer, napis, sumaLong)
        napisAst2 = napis 'pobrany z pliku exe
        'odczyt sumy kontrolnej do zakup
        odczytajLong(12)
        FileGet(numer, napis, sumaLong)
        napisAst3 = napis 'pobrany z pliku exe
        'odczyt sumy kontrolnej 6
        odczytajLong(6)
        FileGet(numer, napis, sumaLong)
        napisAst4 = napis 'pobrany z pliku exe
        ' FileClose takes an array of file numbers, so the single number is wrapped in a
        ' one-element array.
        Dim nr(0) As Integer : nr(0) = numer : FileClose(nr) 'plik kopia exe zamknięty
        Kill(Application.StartupPath + "\ast.dat") 'plik kopia exe jest kasowany
        numer = 0
        ' Each call decodes seven records into sumaString, which the next call overwrites, so the
        ' value is copied out straight away. All four strings must match the ones read from the
        ' executable for wyraz0 to be cleared.
        odczytaj(211, 7) : wyraz1 = sumaString 'dataAstro
        odczytaj(221, 7) : wyraz2 = sumaString 'zakup
        odczytaj(231, 7) : wyraz3 = sumaString 'Do
        odczytaj(241, 7) : wyraz0 = sumaString 'wyraz0
        'sprawdzenie sumy kontrolnej  211
        If napisAst2 <> wyraz2 Or napisAst3 <> wyraz3 Or napisAst4 <> wyraz1 Or napisAst1 <> wyraz0 Then wyraz0 = "Błąd sumy kontrolnej 211" Else wyraz0 = Nothing
        ' Record 13 holds the expected length of the executable, which is compared with the length
        ' that odczyt1 measures.
        odczytajLong(13) : suma2 = sumaLong
        'odczyt wielkości pliku exe
        odczyt1()
        'sprawdzenie sumy kontrolnej 13
        If suma2 <> suma16 Then wyraz1 = "Błąd sumy kontrolnej 13" Else wyraz1 = Nothing
        'sprawdzenie sumy kontrolnej 171
        wyraz2 = Format(FileDateTime(Application.StartupPath + "\Astrolog 4.2_Demo.exe"), "dd-MM-yyyy" + " " + " HH:mm:ss")
        ' The file timestamp is formatted as dd-MM-yyyy followed by the time. Its first ten
        ' characters are the date alone, and these are compared with the ten characters decoded
        ' from records 171 to 180.
        odczytaj(171, 10) : dataAstro = wyraz2.Substring(0, 10) 'widoczna w programie data pliku exe
        ' wyraz2 is reused here: it changes from the formatted timestamp to an error text, or to
        ' Nothing when the dates match.
        If dataAstro <> sumaString Then wyraz2 = "Błąd sumy kontrolnej 171" Else wyraz2 = Nothing
        ' Records 151, 191 and 161 yield fixed-length strings of 10, 14 and 10 characters, which
        ' are stored without any check.
        odczytaj(151, 10) : zakup = sumaString
        odczytaj(191, 14) : klucz = sumaString
        odczytaj(161, 10) : haslo = sumaString
        'odczyt plik1() [13..250]
        suma = 0
        ' Adds kodWin/9 for each of records 13 to 250 and refreshes the plikWin cache along the
        ' way. The total must equal the decoded record 3 exactly.
        For i2 = 13 To 250
            FileGet(pliknum, plikW, CLng(i2))
            plikWin(i2) = plikW
            suma += plikWin(i2).kodWin / 9
        Next i2
        suma9 = suma
        'sprawdzenie sumy kontrolnej 3
        odczytajLong(3) : suma10 = sumaLong
        If suma9 <> suma10 Then
            wyraz3 = "Błąd sumy kontrolnej 3"
        Else
            wyraz3 = Nothing
        End If
        'odczyt sumy kontrolnej 5
        odczytajLong(5) : serialNo = sumaLong
        'sprawdzenie sumy kontrolnej 141
        odczytajLiczbe(19) : i2 = suma : odczytaj(141, i2) : suma11 = sumaString : suma12 = Nothing
        'usunięto wszystkie znaki spoza zakresu a-z zawarte w łańcuchu
        For i1 = 1 To suma11.Length
            znaczek = Mid(suma11, i1, 1)
            ' Character codes 97 to 122 keep only lowercase a to z, so a string such as "r-p k"
            ' becomes "rpk".
            If Asc(znaczek) > 96 And Asc(znaczek) < 123 Then suma12 += znaczek
        Next i1
        wers = Nothing
        ' When suma12 has no letters, wers stays Nothing and the comparison below finds them
        ' equal.
        If suma12 <> Nothing Then
            For i1 = 1 To suma12.Length
                'wyodrębniono znaczki z Suma12
                znaczek = Mid(suma12, i1, 1)
                'przyjęto że plik zbiorczy.dat jest poprawny wielkością jeżeli:
                'znaczek r ma wartość pliku exe o nazwie Raporty i dostępnego w Sekondzie
                'znaczek p ma wartość pliku exe o nazwie Przegladarka i dostępnego w Sekondzie
                'znaczek k ma wartość pliku exe o nazwie Komunikator i dostępnego w Sekondzie
                'znaczek t ma wartość pliku exe o nazwie Taras i dostępnego w Sekondzie
                'znaczek s ma wartość pliku exe o nazwie Spisy i dostępnego w Sekondzie
                'znaczek l ma wartość pliku exe o nazwie Plus i dostępnego w Menu głównym
                If znaczek = "r" Then
                    ' Each letter maps to a position: r is 1, p is 2, k is 3, t is 4, s is 5, o is
                    ' 6 and l is 7. A letter is kept only if that position holds "_" in both
                    ' napisAst1 and napisAst3; any other letter is never kept.
                    If Mid(napisAst1, 1, 1) = "_" And Mid(napisAst3, 1, 1) = "_" Then
                        wers += znaczek
                    End If
                Else
                    If znaczek = "p" Then
                        If Mid(napisAst1, 2, 1) = "_" And Mid(napisAst3, 2, 1) = "_" Then
                            wers += znaczek
                        End If
                    Else
                        If znaczek = "k" Then
                            If Mid(napisAst1, 3, 1) = "_" And Mid(napisAst3, 3, 1) = "_" Then
                                wers += znaczek
                            End If
                        Else
                            If znaczek = "t" Then
                                If Mid(napisAst1, 4, 1) = "_" And Mid(napisAst3, 4, 1) = "_" Then
                                    wers += znaczek
                                End If
                            Else
                                If znaczek = "s" Then
                                    If Mid(napisAst1, 5, 1) = "_" And Mid(napisAst3, 5, 1) = "_" Then
                                        wers += znaczek
                                    End If
                                Else
                                    If znaczek = "o" Then
                                        If Mid(napisAst1, 6, 1) = "_" And Mid(napisAst3, 6, 1) = "_" Then
                                            wers += znaczek
                                        End If
                                    Else
                                        If znaczek = "l" Then
                                            If Mid(napisAst1, 7, 1) = "_" And Mid(napisAst3, 7, 1) = "_" Then
                                                wers += znaczek
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next i1
        End If
        ' The two strings match only if every letter passed its test. For example, "rk" passes
        ' only when positions 1 and 3 are "_" in both strings from the executable.
        If wers <> suma12 Then
            wyraz4 = "Błąd sumy kontrolnej 141"
        Else
            wyraz4 = Nothing
        End If
        ' The menu shows the serial number and the filtered letters whether or not the check above
        ' passed.
        My.Forms.frmWinieta.Menu142.Text = "Nr " & serialNo & " " & suma12
        ' Records 13, 15 and 17 give the lengths of the strings decoded from records 31, 71 and
        ' 111.
        odczytajLiczbe(13) : i2 = suma : odczytaj(31, i2) : nazwisko = sumaString
        odczytajLiczbe(15) : i2 = suma : odczytaj(71, i2) : miejsc = sumaString
        odczytajLiczbe(17) : i2 = suma : odczytaj(111, i2) : adres = sumaString
        'zamykany jest plik1
        Dim nr1(0) As Integer : nr1(0) = pliknum : FileClose(nr1) : nr1(0) = pliknum1 : FileClose(nr1)
        pliknum = 0 : pliknum1 = 0
    End Sub
    Public Sub odczyt1()
        'odczyt wielkości pliku exe
        suma16 = FileLen(Application.StartupPath + "\Astrolog 4.2_Demo.exe")
    End Sub
    ''' <summary>
    ''' Decodes g2 consecutive records starting at g1: each kodWin is divided by 34, rounded by
    ''' CShort and turned into a character. Because the loop counter is a Byte, g1 + g2 - 1 must
    ''' stay at or below 255; the largest range used is 241 + 7 - 1 = 247.
    ''' </summary>
    Public Sub odczytaj(ByVal g1 As Byte, ByVal g2 As Byte)
        sumaString = Nothing
        For i As Byte = g1 To g1 + g2 - 1 'g1 = nr początkowy rekordu klucza, g2 = jego długość
            FileGet(pliknum, plikW, i)
            plikWin(i) = plikW
            sumaString += Chr(CShort(plikWin(i).kodWin / 34))
        Next i
    End Sub
    ''' <summary>
    ''' Reads a single record and stores kodWin/9, rounded by CInt, in suma; odczyt uses this for
    ''' string lengths.
    ''' </summary>
    Public Sub odczytajLiczbe(ByVal f As Integer)
        FileGet(pliknum, plikW, f)
        plikWin(f) = plikW
        suma = CInt(plikWin(f).kodWin / 9)
    End Sub
    Public Sub odczytajLong(ByVal h As Integer)
        ' When plik.dat is missing or empty, the routine sets wyraz6 and returns, leaving sumaLong
        ' with its previous value.
        If Not IO.File.Exists(Application.StartupPath + "\plik.dat") OrElse FileLen(Application.StartupPath + "\plik.dat") = 0 Then
            wyraz6 = "Błąd odczytu sumy kontrolnej 3"
            Exit Sub
        End If
        ' The message is set before the read and cleared after it, so it stays set only if the
        ' read does not finish.
        wyrazLong = "Błąd odczytu sumy kontrolnej Long"
        FileGet(pliknum1, plikL, h)
        plikLonger(h) = plikL
        ' kodLong divided by 6 and rounded by CInt gives the value; odczyt uses it both as a file
        ' position and as a value to compare.
        sumaLong = CInt(plikLonger(h).kodLong / 6)
        wyrazLong = Nothing
    End Sub
    Public Sub porownaj()
        Dim wynikowy As String : wynikowy = Nothing
        ' Computed only while fal is zero. CShort(True) is -1, so a mismatch between suma11 and
        ' wers adds 1. For example, matching sizes and sums with suma11 = "r p" and wers = "rp"
        ' give fal = 1, because suma11 still contains the non-letter characters.
        If fal = 0 Then fal = suma16 - suma2 + suma10 - suma9 - CShort(suma11 <> wers) 'WinError
        If Not (blokMsgBox) Then
            blokMsgBox = True
            ' Only one message appears, chosen in this order: krytyczny, wyrazLong, wyraz6, wyraz0
            ' to wyraz4, then fal.
            If krytyczny <> Nothing Then
                If krytyczny = "skala" Then
                    If TruepixX < sclX * 1280 And TruepixY < 720 * sclY Then
                        ' And binds tighter than Or, so this reads as (width ≤ 1920 and sclX > 1)
                        ' or (height ≤ 1080 and sclY > 1). For example, a 1920-pixel width at sclX
                        ' 1.25 reports "125 %".
                        If TruepixX <= 1920 And sclX > 1 Or TruepixY <= 1080 And sclY > 1 Then
                            MsgBox("Ustawiona skala tekstu jest większa od 100 % i wynosi: " + (100 * sclX).ToString & " %" & vbCrLf & "Dla rozdzielczości do HD (1920 px * 1080 px) zalecana jest zmiana skali w ustawieniach ekranu na 100 %", MsgBoxStyle.Exclamation, "Ustawienia ekranowe")
                        End If
                    Else
                        If TruepixX <= 1920 And sclX > 1 Or TruepixY <= 1080 And sclY > 1 Then
                            MsgBox("Ustawiona skala tekstu jest większa od 100 % i wynosi: " + (100 * sclX).ToString & " %" & vbCrLf & "Dla rozdzielczości do HD (1920 px * 1080 px) zalecana jest zmiana skali w ustawieniach ekranu na 100 %", MsgBoxStyle.Exclamation, "Ustawienia ekranowe")
                        End If
                    End If
                Else
                    MsgBox(krytyczny, MsgBoxStyle.Critical, "Sprawdzenie obecności plików Astrologa") 'WinKatalogu
                End If
            ElseIf wyrazLong <> Nothing Then
                MsgBox(wyrazLong, MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'WinSumyLong
            ElseIf wyraz6 <> Nothing Then
                MsgBox(wyraz6, MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'WinSumyLong
            ElseIf wyraz0 <> Nothing Then
                MsgBox(wyraz0 + vbCrLf + "Uruchom program ponownie lub ponownie zainstaluj", MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'Win0
            ElseIf wyraz1 <> Nothing Then
                MsgBox(wyraz1 + vbCrLf + "Uruchom program ponownie lub ponownie zainstaluj", MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'Win13
            ElseIf wyraz2 <> Nothing Then
                MsgBox(wyraz2 + vbCrLf + "Uruchom program ponownie lub ponownie zainstaluj", MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'Win171
            ElseIf wyraz3 <> Nothing Then
                MsgBox(wyraz3 + vbCrLf + "Uruchom program ponownie lub ponownie zainstaluj", MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'Win
            ElseIf wyraz4 <> Nothing Then
                MsgBox(wyraz4 + vbCrLf + "Uruchom program ponownie lub ponownie zainstaluj", MsgBoxStyle.Critical, "Sprawdzenie sumy kontrolnej") 'Win141
            ElseIf fal <> 0 Then
                MsgBox("Program działa nieprawidłowo - błąd nr " & fal.ToString & vbCrLf & bladMain & vbCrLf & "Uruchom go ponownie lub ponownie zainstaluj", MsgBoxStyle.Critical, "Sprawdzanie podstawowych plików programu Astrolog")
            End If
            ' The list checks run only when no error is set; krytyczny may still be "skala". In
            ' any other case wyraz1 is set and koniec is called below.
            If fal = 0 And wyraz0 = Nothing And wyraz1 = Nothing And wyraz2 = Nothing And wyraz3 = Nothing And wyraz4 = Nothing And wyraz6 = Nothing And wyrazLong = Nothing And (krytyczny = Nothing Or krytyczny = "skala") Then
                ' Codes 3 and 4 choose the message text. The record count is the file length
                ' divided by 35, the same record length given to FileOpen; for example, 3500 bytes
                ' give 100 records.
                If miastaWczyt > 2 Then
                    If miastaWczyt = 3 Then
                        wynikowy = "Błędny spis miast polskich"
                    ElseIf miastaWczyt = 4 Then
                        wynikowy = "Brak spisu miast polskich"
                    End If
                    If IO.File.Exists(Application.StartupPath + "\Miasta.old") Then
                        FileCopy(Application.StartupPath + "\Miasta.old", Application.StartupPath + "\Miasta.dat")
                        LastRecord = CShort(FileLen(Application.StartupPath + "\Miasta.dat") / 35)
                        ' An existing file number is reused so that the list is opened on the same
                        ' number.
                        If miastaNum = 0 Then miastaNum = CByte(FreeFile())
                        FileOpen(miastaNum, Application.StartupPath + "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                        TransformujMiasta()
                        CurrentRecord = 1
                        MsgBox(wynikowy + vbCrLf + "Spis miast polskich odtworzono ze spisu old", MsgBoxStyle.Exclamation, "Sprawdzenie spisów miast")
                    Else
                        MsgBox(wynikowy + vbCrLf + "Wgraj prawidłowy spisy miast polskich", MsgBoxStyle.Exclamation, "Sprawdzenie spisów miast")
                    End If
                    ' In Visual Basic an empty string compares equal to Nothing, so this reset
                    ' does not block the check further down.
                    wynikowy = ""
                End If
                If townsWczyt > 2 Then
                    If townsWczyt = 3 Then
                        wynikowy = "Błędny spis miast zagranicznych"
                    ElseIf townsWczyt = 4 Then
                        wynikowy = "Brak spisu miast zagranicznych"
                    End If
                    If IO.File.Exists(Application.StartupPath + "\Towns.old") Then
                        FileCopy(Application.StartupPath + "\Towns.old", Application.StartupPath + "\Towns.dat")
                        ' The foreign list uses 84-byte records both for the count and for
                        ' FileOpen.
                        LastRecord = CShort(FileLen(Application.StartupPath + "\Towns.dat") / 84)
                        If townsNum = 0 Then townsNum = CByte(FreeFile())
                        FileOpen(townsNum, Application.StartupPath + "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
                        TransformujTowns()
                        CurrentRecord = 1
                        MsgBox(wynikowy + vbCrLf + "Spis miast zagranicznych odtworzono ze spisu old", MsgBoxStyle.Exclamation, "Sprawdzenie spisów miast")
                    Else
                        MsgBox(wynikowy + vbCrLf + "Wgraj prawidłowy spisy miast zagranicznych", MsgBoxStyle.Exclamation, "Sprawdzenie spisów miast")
                    End If
                    wynikowy = ""
                End If

                ' Codes 1 to 8 each name a fault in Strefy.txt and Strefypl.txt. wynikowy is not
                ' cleared afterwards, so any of these codes makes the later condition fail and
                ' leads to koniec.
                If townWczyt > 0 Then
                    If townWczyt = 1 Then
                        wynikowy = "Błedny plik Strefy.txt"
                    ElseIf townWczyt = 2 Then
                        wynikowy = "Brak pliku Strefy.txt"
                    ElseIf townWczyt = 3 Then
                        wynikowy = "Błędny plik Strefypl.txt"
                    ElseIf townWczyt = 4 Then
                        wynikowy = "Błędne pliki Strefy.txt i Strefypl.txt"
                    ElseIf townWczyt = 5 Then
                        wynikowy = "Błędny plik Strefypl.txt, brak pliku Strefy.txt"
                    ElseIf townWczyt = 6 Then
                        wynikowy = "Brak pliku Strefypl.txt"
                    ElseIf townWczyt = 7 Then
                        wynikowy = "Błędny plik Strefy.txt, brak pliku Strefypl.txt"
                    ElseIf townWczyt = 8 Then
                        wynikowy = "Brak plików Strefy.txt i Strefypl.txt"
                    End If
                    MsgBox(wynikowy, MsgBoxStyle.Exclamation, "Sprawdzenie spisów stref czasowych")
                End If

                If test = 1 Then
                    MsgBox("Odtworzono plik zakresu oddziaływania aspektów z pliku standardowego", MsgBoxStyle.Exclamation, "Sprawdzanie podstawowych plików programu Astrolog")
                ElseIf test = 2 Then
                    MsgBox("Brak prawidłowego pliku zakresu oddziaływania aspektów", MsgBoxStyle.Exclamation, "Sprawdzanie podstawowych plików programu Astrolog")
                End If
                If Not IO.File.Exists(Application.StartupPath + "\planetki.dat") Then
                    MsgBox("Brak pliku planetki.dat", MsgBoxStyle.Exclamation, "Sprawdzenie podstawowych plików Astrologa")
                    wyraz6 = "planetki"
                ElseIf FileLen(Application.StartupPath + "\planetki.dat") / 74 <> 730792 Then
                    MsgBox("Błedna długość pliku planetki.dat", MsgBoxStyle.Exclamation, "Sprawdzenie podstawowych plików Astrologa")
                    wyraz6 = "planetki"
                End If

                ' Going on requires no pending list message, no planetki error and an aspect file
                ' that is usable (test other than 2).
                If wynikowy = Nothing And wyraz6 = Nothing And test <> 2 Then 'warunek przejścia do sprawdzania spisów tematycznych
                    ' konwersZ and konwersO mark faulty lists, and konwert records whether
                    ' zbiorczy.dat needs conversion or was restored, and from which source.
                    If konwert > 0 Or konwersZ Or konwersO Then
                        If konwersZ Then
                            If konwert = 4 Then
                                wynikowy = "Plik zbiorczy.dat wymaga konwersji" + vbCrLf
                            Else
                                wynikowy = "Brak pliku zbiorczy.dat lub jest on nieprawidłowy" + vbCrLf
                            End If
                        Else
                            If konwert = 2 Then
                                wynikowy = "Odtworzono plik zbiorczy.dat z pliku zbiorczy.old" + vbCrLf
                            ElseIf konwert = 3 Then
                                wynikowy = "Odtworzono plik zbiorczy.dat z pliku osoby.dat" + vbCrLf
                            ElseIf konwert = 4 Then
                                wynikowy = "Odtworzono plik zbiorczy.dat z pliku postacie.dat" + vbCrLf
                            End If
                        End If
                        If konwersO Then
                            If konwert > 4 Then
                                wynikowy += "Plik osoby.dat wymaga konwersji" + vbCrLf
                            Else
                                ' This assignment replaces, rather than appends to, any text
                                ' already built for zbiorczy.dat.
                                wynikowy = "Brak pliku osoby.dat lub jest on nieprawidłowy" + vbCrLf
                            End If
                        End If
                        ' A konwert value above 3 selects the conversion message even when a list
                        ' is also marked as faulty.
                        If konwert > 3 Then
                            MsgBox("Wykryto stare wersje spisów tematycznych." + vbCrLf + wynikowy + "Uruchom konwersję spisów tematycznych w opcji Spisy", MsgBoxStyle.Exclamation, "Sprawdzenie spisów tematycznych")
                        ElseIf konwersO Or konwersZ Then
                            MsgBox("Wykryto nieprawidłowości w spisach tematycznych." + vbCrLf + wynikowy + "Uruchom sprawdzenie i korektę spisów w opcji Spisy", MsgBoxStyle.Exclamation, "Sprawdzenie spisów tematycznych")
                        Else
                            MsgBox("Wykryto i naprawiono nieprawidłowości w spisach tematycznych." + vbCrLf + wynikowy, MsgBoxStyle.Exclamation, "Sprawdzenie spisów tematycznych")
                        End If
                        If wyraz5 <> Nothing Then
                            MsgBox("Wykryto nieprawidłowości w pliku zegar.txt." & vbCrLf & wyraz5, MsgBoxStyle.Exclamation, "Sprawdzenie lokalizacji komputera")
                        End If
                    End If
                Else
                    wyraz1 = "błąd" : koniec()
                    Exit Sub
                End If
            Else
                wyraz1 = "błąd" : koniec()
                Exit Sub
            End If
        End If
        ' These status values are reset on every call, even after the first one. wyraz0 to wyraz4
        ' and fal are not reset here.
        test = 0 : konwert = 0 : konwersZ = False : konwersO = False : wyraz5 = Nothing
        wynikowy = Nothing
        miastaWczyt = 0 : townWczyt = 0 : townsWczyt = 0
    End Sub

    ''' <summary>
    ''' For each power i_1 from 0 to 5, petleplanet(1, 1, i_1) gives the number of terms. i_w keeps
    ''' counting across powers, so the table rows are used one after another. For example, 3 terms
    ''' at power 0 and 2 at power 1 mean power 1 uses rows 4 and 5.
    ''' </summary>
    Public Sub roboczySlonce()
        Dim wielkosc1, wielkosc2, wielkosc3 As Double
        Dim dlugosc, wynik, i_w, i_1 As Integer

        'okresleniem wielkosci skladnikow szeregów w tabeli tabplan: 
        Dim suma100() As Double = New Double(5) {}
        'potrzebne tablice 
        'numeruje wewnatrz planety (bez slonca) zmienna i_1
        'numeruje loop w formule sumowania i_w
        'PLANETA nr 1 : slonce: 
        'WSPOLCZYNNIKI A,B,C

        'INICJACJA I PETLA

        i_w = 0
        For i_1 = 0 To 5
            suma100(i_1) = 0
            wynik = petleplanet(1, 1, i_1)
            For dlugosc = 1 To wynik
                i_w = i_w + 1
                'ZERO PRZED DODAWANIEM - JUZ JEST
                'wymnozenie poszczegolnych przypadków sum przez czas
                wielkosc1 = tabplan1(1, i_w) 'wspolczynnik A formuly sumowania
                wielkosc2 = tabplan2(1, i_w) 'wspolczynnik b formuly sumowania
                wielkosc3 = tabplan3(1, i_w) 'wspolczynnik c formuly sumowania
                'DODAWANIE
                'dodawanie poszczegolnych przypadkow szeregu dla tego samego i_1 (kolejny poziom) - patrz dokumentacja
                suma100(i_1) = suma100(i_1) + wielkosc1 * Math.Cos(wielkosc2 + wielkosc3 * tm)
            Next dlugosc
        Next i_1
        'pomnozenie przez tm^i_1 i dzielenie przez 100 000 000
        p(1) = (suma100(0) + suma100(1) * tm + suma100(2) * tm ^ 2 + suma100(3) * tm ^ 3 + suma100(4) * tm ^ 4 + suma100(5) * tm ^ 5) / 100000000
    End Sub

    ''' <summary>
    ''' Turns on all the description flags and rebuilds the transit and solar-return lists. opistran
    ''' is set before SpisTranzyty is called; the other flags are set after it.
    ''' </summary>
    Public Sub WersjaOpisow()
        wysRad = True : opisradix = True : opisporow = True : opiskon = True : opistran = True
        TranzytySpis.SpisTranzyty() : opissabian = True : opissolar = True : opisprog = True
        SolariuszSpis.SpisSolariusz()
    End Sub

    Public Sub wersjaProgramu()
        opistran = True : TranzytySpis.SpisTranzyty()
        ' Puts "4.2" in front of the current value of wers, which odczyt fills with the accepted
        ' letters. For example, "rk" becomes "4.2rk".
        wers = "4.2" + wers
    End Sub

End Module
