Partial Module Proced

    ''' <summary>
    ''' Saves the current chart to Biezacy.dat unless an equal record is already there, then adds a
    ''' summary line to the recent-charts list. The date, time, zone and mpol values saved below are
    ''' put back at the end.
    ''' </summary>
    Public Sub spisbiezacy()

        Dim y0, m0, d0, g0, f0, i, k, s As Integer
        Dim ossp1, ossp2, ossp3, ossp4, ossp5 As String
        Dim skd0 As Integer
        Dim sc0, mpol0, wiersz As String

        '.....pamiętanie bieżących ustawień
        y0 = y : m0 = m : d0 = d : g0 = g : f0 = f
        ' skd is saved only when seconds are counted, and it is restored under the same condition.
        If liczSekundy Then skd0 = skd
        sc0 = sc : mpol0 = mpol

        ' These cases leave before anything is changed, so the saved settings need no restoring.
        If blokspis Or horoskop = "doradixu" Or horoskop = "tranefem" Or lw = "h" Then Exit Sub
        If lw = "f" Then
            If aw = "7" Then
                nieradix = "Zaćmienie Słońca"
                dataplik = Trim(zac(4, lfazy).ToString)
            End If
        Else
            If nieradix = "Solariusz" Then
                dataplik = Trim(Str(y))
            Else
                If nieradix = "Kontakt" Then
                    If bw = "1" Then
                        dataplik = "po krótszym łuku"
                    ElseIf bw = "2" Then
                        dataplik = "od osoby starszej"
                    ElseIf bw = "3" Then
                        dataplik = "od osoby młodszej"
                    End If
                Else
                    ' Seventeen spaces trim to an empty string, so below it matches any stored
                    ' dataplik and gives the summary line with no extra field.
                    dataplik = Space(17)
                End If
            End If
        End If

        If nieradix = "Radix" Then
            ossp3 = nazwimie
        Else
            If nieradix = "Kontakt" Then
                If Trim(nazwisA) <> vbNullString Then
                    ' The short names are used only when both are non-blank and together shorter
                    ' than 25 characters. The same test is repeated when imie and nazwisko are
                    ' filled, and the copies must stay the same.
                    If Trim(nazwimieA) <> vbNullString And Trim(nazwimieB) <> vbNullString And Len(nazwimieA & nazwimieB) < 25 Then
                        ossp1 = nazwimieA + " - "
                    Else
                        ossp1 = nazwisA + " - "
                    End If
                Else
                    ossp1 = Trim(osobaA1) + " - "
                End If

                If nieradixA <> "Radix" Then ossp1 = nieradixA & " " & ossp1

                If Trim(nazwisB) <> vbNullString Then
                    If Trim(nazwimieA) <> vbNullString And Trim(nazwimieB) <> vbNullString And Len(nazwimieA & nazwimieB) < 25 Then
                        ossp2 = nazwimieB
                    Else
                        ossp2 = nazwisB
                    End If
                Else
                    ossp2 = Trim(osobaB1)
                End If

                If nieradixB <> "Radix" Then ossp2 = nieradixB & " " & ossp2

                ossp3 = ossp1 + ossp2
            Else
                ossp3 = nazwimie
            End If
        End If

        '.....dodawanie do pliku Biezacy.dat
        '.....każda nowa (nie powtarzająca się) osoba
        '.....otwieranie pliku Biezacy.dat i zamknięcie

        FileClose(BiezNum)
        ' The record length 1542 must match the layout of the Biezacy record. If a field is added
        ' or resized, records are read and written at wrong offsets. The number is closed first so
        ' it can be reopened.
        FileOpen(BiezNum, Application.StartupPath & "\Biezacy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 1542)

        '.....otwieranie pliku Biezacy.dat i przejście po całym pliku by znaleźć tę samą osobę
        '.....jeżeli taka istnieje to zakończenie bez dodawania

        For i = 1 To BiezacyRecord
            FileGet(BiezNum, objB, i)
            Biezacy = objB

            If nieradix = "Kontakt" Then
                ' Kontakt records store "0" for every date and time field, so only the type,
                ' variant, names and city are compared.
                If Trim(Biezacy.nieradix) = nieradix And Trim(Biezacy.dataplik) = Trim(dataplik) And Trim(Biezacy.osobaSpis) = Trim(ossp3) And Trim(Biezacy.miasto) = mt Then
                    Exit Sub
                End If
            Else
                ' A blank dataplik or list name matches any stored value. Stored date fields are
                ' strings, so Val compares them as numbers.
                If Trim(Biezacy.nieradix) = nieradix And (Trim(Biezacy.dataplik) = Trim(dataplik) Or Trim(dataplik) = "") And (Trim(Biezacy.osobaSpis) = Trim(ossp3) Or Trim(ossp3) = "") _
                And Val(Biezacy.dzien) = d And Val(Biezacy.miesiac) = m And Val(Biezacy.rok) = y And Val(Biezacy.godzina) = g And Val(Biezacy.minuty) = f And Trim(Biezacy.miasto) = mt Then
                    Exit Sub
                End If
            End If
        Next

        ' The new record goes one past the last, at position BiezacyRecord.
        BiezacyRecord += 1

        '.....zapis danych do pliku Biezacy.dat
        Biezacy.nieradix = nieradix
        Biezacy.dataplik = dataplik

        If nieradix = "Kontakt" Then
            If nieradixA <> "Radix" Then
                Biezacy.imie = nieradixA
            ElseIf Trim(nazwisA) <> vbNullString Then
                If Trim(nazwimieA) <> vbNullString And Trim(nazwimieB) <> vbNullString And Len(nazwimieA & nazwimieB) < 25 Then
                    Biezacy.imie = Trim(nazwimieA)
                Else
                    Biezacy.imie = Trim(nazwisA)
                End If
            Else
                Biezacy.imie = Trim(osobaA1)
            End If

            If nieradixB <> "Radix" Then
                Biezacy.nazwisko = nieradixB
            ElseIf Trim(nazwisB) <> vbNullString Then
                If Trim(nazwimieA) <> vbNullString And Trim(nazwimieB) <> vbNullString And Len(nazwimieA & nazwimieB) < 25 Then
                    Biezacy.nazwisko = Trim(nazwimieB)
                Else
                    Biezacy.nazwisko = Trim(nazwisB)
                End If
            Else
                Biezacy.nazwisko = Trim(osobaB1)
            End If

            Biezacy.osobaA1 = osobaA1
            Biezacy.osobaA2 = osobaA2
            Biezacy.osobaA3 = osobaA3

            Biezacy.osobaB1 = osobaB1
            Biezacy.osobaB2 = osobaB2
            Biezacy.osobaB3 = osobaB3
        Else
            Biezacy.imie = imie
            Biezacy.nazwisko = nazwis

            Biezacy.osobaA1 = osoba1
            Biezacy.osobaA2 = osoba2
            Biezacy.osobaA3 = osoba3

            Biezacy.osobaB1 = vbNullString
            Biezacy.osobaB2 = vbNullString
            Biezacy.osobaB3 = vbNullString
        End If

        If nieradix = "Radix" Then
            Biezacy.komentarz = komentarz
            Biezacy.plec = plec
        ElseIf nieradix = "Poczęcie" And epocz = 2 Then
            Biezacy.komentarz = kome1 & kome2 & kome3
            Biezacy.plec = plec
        Else
            Biezacy.komentarz = Space(72)
            Biezacy.plec = " "
        End If

        If nieradix = "Kontakt" Then
            ' Placeholders for a two-person chart, and the duplicate test for Kontakt relies on
            ' them not being compared.
            Biezacy.rok = "0"
            Biezacy.miesiac = "0"
            Biezacy.dzien = "0"
            Biezacy.godzina = "0"
            Biezacy.minuty = "0"
            Biezacy.sekundy = "0"
            Biezacy.strefa = "0"
            Biezacy.tetka = "0"
        Else
            Biezacy.rok = Str(y)
            ' Takes the two-character entry for the value from ng; for m = 3 that is characters 7
            ' and 8.
            Biezacy.miesiac = Mid(ng, 2 * m + 1, 2)
            Biezacy.dzien = Mid(ng, 2 * d + 1, 2)
            Biezacy.godzina = Mid(ng, 2 * g + 1, 2)
            Biezacy.minuty = Mid(ng, 2 * f + 1, 2)
            Biezacy.sekundy = Mid(ng, 2 * skd + 1, 2)
            Biezacy.strefa = Trim(sc)
            Biezacy.tetka = tetka
        End If

        Biezacy.miasto = mt
        Biezacy.panstwo = ptw

        ' Three-digit longitudes skip the ng table; Str(123) gives " 123" and Right keeps "123".
        If l1m >= 100 Then
            Biezacy.stopnieDlug = Right(Str(l1m), 3)
        Else
            Biezacy.stopnieDlug = Mid(ng, 2 * l1m + 1, 2)
        End If

        Biezacy.minutyDlug = Mid(ng, 2 * l2m + 1, 2)
        Biezacy.dlugGeog = dg

        Biezacy.stopnieSzer = Mid(ng, 2 * b1m + 1, 2)
        Biezacy.minutySzer = Mid(ng, 2 * b2m + 1, 2)
        Biezacy.szerGeog = sg

        ' The arrays start at index 1, so s1(1) is stored as planeta0. The same one-step shift
        ' applies to w1 and xx1, while kka1 starts at index 3.
        Biezacy.planeta0 = s1(1).ToString
        Biezacy.planeta1 = s1(2).ToString
        Biezacy.planeta2 = s1(3).ToString
        Biezacy.planeta3 = s1(4).ToString
        Biezacy.planeta4 = s1(5).ToString
        Biezacy.planeta5 = s1(6).ToString
        Biezacy.planeta6 = s1(7).ToString
        Biezacy.planeta7 = s1(8).ToString
        Biezacy.planeta8 = s1(9).ToString
        Biezacy.planeta9 = s1(10).ToString
        Biezacy.planeta10 = s1(11).ToString
        Biezacy.planeta11 = s1(12).ToString
        Biezacy.planeta12 = s1(13).ToString
        Biezacy.planeta13 = s1(14).ToString
        Biezacy.planeta14 = s1(15).ToString
        Biezacy.planeta15 = s1(16).ToString
        Biezacy.planeta16 = s1(17).ToString
        Biezacy.planeta17 = s1(18).ToString

        Biezacy.wczoraj0 = w1(1).ToString
        Biezacy.wczoraj1 = w1(2).ToString
        Biezacy.wczoraj2 = w1(3).ToString
        Biezacy.wczoraj3 = w1(4).ToString
        Biezacy.wczoraj4 = w1(5).ToString
        Biezacy.wczoraj5 = w1(6).ToString
        Biezacy.wczoraj6 = w1(7).ToString
        Biezacy.wczoraj7 = w1(8).ToString
        Biezacy.wczoraj8 = w1(9).ToString
        Biezacy.wczoraj9 = w1(10).ToString
        Biezacy.wczoraj10 = w1(11).ToString
        Biezacy.wczoraj11 = w1(12).ToString
        Biezacy.wczoraj12 = w1(13).ToString
        Biezacy.wczoraj13 = w1(14).ToString
        Biezacy.wczoraj14 = w1(15).ToString
        Biezacy.wczoraj15 = w1(16).ToString
        Biezacy.wczoraj16 = w1(17).ToString
        Biezacy.wczoraj17 = w1(18).ToString

        Biezacy.retrogradacja0 = Trim(kka1(3).ToString)
        Biezacy.retrogradacja1 = Trim(kka1(4).ToString)
        Biezacy.retrogradacja2 = Trim(kka1(5).ToString)
        Biezacy.retrogradacja3 = Trim(kka1(6).ToString)
        Biezacy.retrogradacja4 = Trim(kka1(7).ToString)
        Biezacy.retrogradacja5 = Trim(kka1(8).ToString)
        Biezacy.retrogradacja6 = Trim(kka1(9).ToString)
        Biezacy.retrogradacja7 = Trim(kka1(10).ToString)
        Biezacy.retrogradacja8 = Trim(kka1(11).ToString)
        Biezacy.retrogradacja9 = Trim(kka1(12).ToString)
        Biezacy.retrogradacja10 = Trim(kka1(13).ToString)
        Biezacy.retrogradacja11 = Trim(kka1(14).ToString)
        Biezacy.retrogradacja12 = Trim(kka1(15).ToString)
        Biezacy.retrogradacja13 = Trim(kka1(16).ToString)
        Biezacy.retrogradacja14 = Trim(kka1(17).ToString)

        ' This overwrites the shared sd value, and it is not restored at the end.
        If typ = 1 And bezdom1 = "t" Then sd = "Bez domów"
        Biezacy.sysdom = sd

        Biezacy.dom0 = Trim(xx1(1).ToString)
        Biezacy.dom1 = Trim(xx1(2).ToString)
        Biezacy.dom2 = Trim(xx1(3).ToString)
        Biezacy.dom3 = Trim(xx1(4).ToString)
        Biezacy.dom4 = Trim(xx1(5).ToString)
        Biezacy.dom5 = Trim(xx1(6).ToString)
        Biezacy.dom6 = Trim(xx1(7).ToString)
        Biezacy.dom7 = Trim(xx1(8).ToString)
        Biezacy.dom8 = Trim(xx1(9).ToString)
        Biezacy.dom9 = Trim(xx1(10).ToString)
        Biezacy.dom10 = Trim(xx1(11).ToString)
        Biezacy.dom11 = Trim(xx1(12).ToString)

        Biezacy.uni = Trim(unic.ToString)

        ' Only Radix uses jdrad and erad. Other types store jd and ekl when typ is 1, and nothing
        ' otherwise.
        If nieradix = "Radix" Then
            Biezacy.datajulianska = Trim(jdrad.ToString)
            Biezacy.nachylenieEkl = Trim(erad.ToString)
        Else
            If typ = 1 Then
                Biezacy.datajulianska = Trim(jd.ToString)
                Biezacy.nachylenieEkl = Trim(ekl.ToString)
            Else
                Biezacy.datajulianska = Nothing
                Biezacy.nachylenieEkl = Nothing
            End If
        End If

        ' The list name is stored cut to 72 characters.
        If Len(ossp3) > 72 Then
            Biezacy.osobaSpis = Mid(ossp3, 1, 72)
        Else
            Biezacy.osobaSpis = ossp3
        End If

        FilePut(BiezNum, Biezacy, BiezacyRecord)

        ' Every line ends with the record number in brackets, and seconds appear only when they
        ' are counted.
        If nieradix = "Radix" Then
            If liczSekundy Then
                wiersz = Trim(Biezacy.nieradix) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
            Else
                wiersz = Trim(Biezacy.nieradix) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
            End If
        Else
            If nieradix = "Kontakt" Then
                wiersz = Trim(Biezacy.nieradix) & " " & Trim(Biezacy.dataplik) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
            Else
                If Left(Biezacy.nieradix, 9) = "Zaćmienie" Then
                    ' Called before wyraz is read in the eclipse lines.
                    OkreślDataplik()
                    If liczSekundy Then
                        wiersz = Trim(Biezacy.nieradix) & " " & wyraz & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
                    Else
                        wiersz = Trim(Biezacy.nieradix) & " " & wyraz & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
                    End If
                Else
                    If Trim(Biezacy.dataplik) <> vbNullString Then
                        If liczSekundy Then
                            wiersz = Trim(Biezacy.nieradix) & " " & Trim(Biezacy.dataplik) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
                        Else
                            wiersz = Trim(Biezacy.nieradix) & " " & Trim(Biezacy.dataplik) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
                        End If
                    Else
                        If liczSekundy Then
                            wiersz = Trim(Biezacy.nieradix) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
                        Else
                            wiersz = Trim(Biezacy.nieradix) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & "  " & Trim(Biezacy.miasto) & "  [" & Trim(Str(BiezacyRecord)) & "]"
                        End If
                    End If
                End If
            End If
        End If

        frmDane.cboBiezacaPamiec.Items.Add(wiersz)

        ' Puts back the settings saved at the start. The early exits above return before this
        ' point, and nothing has been changed by then.
        y = y0 : m = m0 : d = d0 : g = g0 : f = f0
        If liczSekundy Then skd = skd0
        sc = sc0 : mpol = mpol0

    End Sub

End Module
