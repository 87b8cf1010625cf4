Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    Dim okinfo As Byte                                  'Deklaracja zmiennych
    Dim strefazap As String
    Dim tetkamiast As String
    Dim sctab As String
    Dim nom As Byte
    Dim gmtek As Boolean
    ''' <summary>
    ''' Set whenever a step crosses the kal year limits into 9999 or 1752, together with unchecking
    ''' chkKalendarz.
    ''' </summary>
    Dim blokwerdatjul As Boolean
    Dim kal As Boolean
    Dim result As Integer
    ''' <summary>
    ''' The year built by the step handlers, also read by sprawdzDate and sprawdzZmianeStrefy.
    ''' </summary>
    Dim yp As Integer

    ''' <summary>
    ''' Carries a forward step past the end of one picker field into the next larger one.
    ''' Deklar.dataznak names the stepped field (m, d, g, f, s), and each branch clears it first.
    ''' Any nested pass started by the picker writes below therefore finds no marker and changes
    ''' nothing. With kal set the top year is 9998, and stepping into 9999 sets blokwerdatjul and
    ''' unchecks chkKalendarz.
    ''' </summary>
    Private Sub następny()
        If Deklar.dataznak = "m" And Deklar.m = 12 Then         'Jeżeli wyszedłem poza zakres miesięcy to
            Deklar.dataznak = ""
            yp = Data.Value.Year
            ' And binds tighter than Or, so this reads as (below 10000 without kal) or (below 9998
            ' with kal).
            If yp < 10000 And kal = False Or yp < 9998 And kal = True Then  'Sprawdzam czy rok nie przekracza max. zakresu
                Deklar.m = 1
                yp = yp + 1
            ElseIf yp = 9998 And kal = True Then         'Sprawdzam czy rok nie przekracza max. zakresu dla kal.juljańskiego
                Deklar.m = 1
                yp = yp + 1
                blokwerdatjul = True
                chkKalendarz.Checked = False
            Else
                ' At the top year the month stays December and only the picker is rewritten.
                Deklar.m = 12
            End If
            ' The day kept from December always fits, since January also has 31 days.
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d) 'Zmiana DTpickera na nowy miesiąc w Data
        ElseIf Deklar.dataznak = "d" Then                       'jezeli przekraczam zakres dni miesiąca to
            Deklar.dataznak = ""
            yp = Data.Value.Year                                'zapamiętuję wartość daty i czasu do sprawdzenia
            Deklar.m = Data.Value.Month
            Deklar.y = yp
            ' Deklar.m and Deklar.y are set just before, so that Deklar.wd is the length of the
            ' month on screen.
            verdat()                                            'procedura weryfikująca ilę dni ma dany miesiąc
            ' At or past the last day, the date wraps to the 1st of the next month, or to 1
            ' January of the next year. At the top year it is pinned to 31 December.
            If Deklar.d >= Deklar.wd Then
                Deklar.d = 1
                If Deklar.m < 12 Then
                    Deklar.m = Deklar.m + 1
                ElseIf yp < 10000 And kal = False Or yp < 9998 And kal = True Then  'Sprawdzam czy rok nie przekracza max. zakresu
                    Deklar.m = 1
                    yp = yp + 1
                ElseIf yp = 9998 And kal = True Then           'Sprawdzam czy rok nie przekracza max. zakresu dla kal.juljańskiego
                    Deklar.m = 1
                    yp = yp + 1
                    blokwerdatjul = True
                    chkKalendarz.Checked = False
                Else
                    Deklar.d = 31
                End If
                Data.Value = New DateTime(yp, Deklar.m, Deklar.d)       'Ustawiam nową datę w Data
            ElseIf kal = True And Deklar.d = Deklar.wd - 1 And Deklar.m = 12 And yp = 9998 Then     'Sprawdzam zaokrąglenie ostatniego
                Deklar.d = 31                                                                       'dnia dla kal.juljańskiego
                Deklar.m = 12
                blokwerdatjul = True
                chkKalendarz.Checked = False
            End If
        ElseIf Deklar.dataznak = "g" And Deklar.g = 23 Then         'Jeżeli wychodzę poza zakres dla godziny
            Deklar.dataznak = ""                                    'ustawiam aby to ignorować
            Deklar.d = Data.Value.Day                               'zapamiętuję wartość daty i czasu do sprawdzenia
            Deklar.m = Data.Value.Month
            yp = Data.Value.Year
            Deklar.y = yp
            verdat()                                                'procedura weryfikująca ilę dni ma dany miesiąc
            ' The hour wraps to 0 in every case except the top year, where the Else below puts it
            ' back to 23 and the date stays on 31 December.
            Deklar.g = 0                                            'ustawiam godzinę na 00
            If Deklar.d < Deklar.wd Then
                Deklar.d = Deklar.d + 1                             'jeżeli dzień jest mniejszy od max, to zwiększam o kolejny dzień
                If kal = True And Deklar.d = 31 And Deklar.m = 12 And yp = 9998 Then    'Sprawdzam zaokrąglenie ostatniego
                    blokwerdatjul = True                                                'dnia dla kal.juljańskiego
                    chkKalendarz.Checked = False
                End If
            ElseIf Deklar.m < 12 Then                           'jeżeli nie przekraczam zakresu miesięcy to
                Deklar.d = 1                                    'ustawiam dzień na 1
                Deklar.m = Deklar.m + 1                         'i zwiększam miesiąc o 1
            ElseIf yp < 10000 And kal = False Or yp < 9998 And kal = True Then  'Sprawdzam czy rok nie przekracza max. zakresu
                Deklar.d = 1                                    'ustawiam nowy dzień na 1
                Deklar.m = 1                                    'i nowy miesiąc na 1
                yp = yp + 1                                     'oraz zwiększam rok o 1
            ElseIf yp = 9998 And kal = True Then                'Sprawdzam czy rok nie przekracza max. zakresu dla kal.juljańskiego
                Deklar.d = 1                                    'ustawiam nowy dzień na 1
                Deklar.m = 1                                    'i nowy miesiąc na 1
                yp = yp + 1                                     'oraz zwiększam rok o 1
                blokwerdatjul = True
                chkKalendarz.Checked = False
            Else
                Deklar.g = 23                                   'jeżeli wyszedłem poza zakresy, to ustawiam 23 godziny
            End If
            Deklar.wyraz = Deklar.sc                            'ustawiam jeszcze wyraz sekund
            'UWAGA: komenda wykonuje się w 2 krokach. aktualizuje daty, godziny, minuty
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d)       'Ustawiam nową datę z zerem godziny w Data
            ' Data gets the date alone first, then Czas gets the full date and time. Seconds are
            ' always written as 0 in this branch.
            Czas.Value = New DateTime(yp, Deklar.m, Deklar.d, Deklar.g, Deklar.f, 0)    'Ustawiam nową datę z sekundami
        ElseIf Deklar.dataznak = "f" And Deklar.f = 59 Then     'Jeżeli wychodzę poza zakres dla minuty
            Deklar.dataznak = ""                                'ustawiam aby to ignorować
            Deklar.g = Czas.Value.Hour
            Deklar.d = Data.Value.Day                           'zapamiętuję wartość daty i czasu do sprawdzenia
            Deklar.m = Data.Value.Month
            yp = Data.Value.Year
            Deklar.f = 0                                        'ustawiam minuty na 0
            ' Seconds restart at 0 whenever the minute wraps.
            Deklar.skd = 0
            If Deklar.g < 23 Then
                Deklar.g = Deklar.g + 1                         'Jeżeli nie przekracza zakresu godzin doby, to zwiększam o kolejną
            Else                                                'Gdy przekracza
                Deklar.g = 0                                    'ustawiam na zero godzin
                Deklar.y = yp                                   'i schodzę o dzień
                verdat()                                        'procedura weryfikująca ilę dni ma dany miesiąc
                If Deklar.d < Deklar.wd Then                    'gdy nie przekraczam maksymalnej ilości dni w miesiącu to
                    Deklar.d = Deklar.d + 1                     'zwiększam o 1 dzień
                    If kal = True And Deklar.d = 31 And Deklar.m = 12 And yp = 9998 Then    'Sprawdzam zaokrąglenie ostatniego
                        blokwerdatjul = True                                                'dnia dla kal.juljańskiego
                        chkKalendarz.Checked = False
                    End If
                ElseIf Deklar.m < 12 Then                       'jeżeli nie przekraczam miesiąca, to przekraczam dzień
                    Deklar.d = 1                                'ustawiam wartość dnia na 1
                    Deklar.m = Deklar.m + 1                     'zwiększam miesiąc o jeden
                ElseIf yp < 10000 And kal = False Or yp < 9998 And kal = True Then  'Sprawdzam czy rok nie przekracza max. zakresu
                    Deklar.d = 1                                'ustawiam wartość dnia na 1
                    Deklar.m = 1                                'ustawiam wartość miesiąca na 1
                    yp = yp + 1                                 'i zwiększam rok o jeden
                ElseIf yp = 9998 And kal = True Then            'Sprawdzam czy rok nie przekracza max. zakresu dla kal.juljańskiego
                    Deklar.d = 1                                'ustawiam wartość dnia na 1
                    Deklar.m = 1                                'ustawiam wartość miesiąca na 1
                    yp = yp + 1                                 'i zwiększam rok o jeden
                    blokwerdatjul = True
                    chkKalendarz.Checked = False
                Else                                            'gdy wyszedłem poza zakresy lat,
                    ' At the top year the time is pinned to 23:59 with seconds 0, on the date as
                    ' read.
                    Deklar.g = 23                               'ustawiam wartość godzin na 23
                    Deklar.f = 59                               'ustawiam wartość minut na 59
                    Deklar.skd = 0                              'ustawiam wartość sekund na 0
                End If
            End If
            'UWAGA: komenda wykonuje się w 4 krokach. aktualizuje daty, godziny, minuty, sekundy
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d)       'Ustawiam nową datę z minutami w Data
            Czas.Value = New DateTime(yp, Deklar.m, Deklar.d, Deklar.g, Deklar.f, 0)     'Ustawiam nową datę z sekundami
        ElseIf Deklar.dataznak = "s" And Deklar.skd = 59 And kal = True _
        And Deklar.liczSekundy = True Then                         'Jeżeli wychodzę poza zakres dla sekund
            ' Runs only with kal set and liczSekundy on. It carries the year in Deklar.y rather
            ' than yp, so yp keeps its earlier value.
            Deklar.dataznak = ""
            Deklar.f = Czas.Value.Minute
            Deklar.g = Czas.Value.Hour
            Deklar.d = Data.Value.Day                           'ustawiam aby to ignorować
            Deklar.m = Data.Value.Month
            Deklar.y = Data.Value.Year
            Deklar.skd = 0                                          'ustawiam wartość sekund na 0
            If Deklar.f < 59 Then
                Deklar.f = Deklar.f + 1                             'Jeżeli nie przekracza zakresu minut godziny, to zwiększam o kolejną
            ElseIf Deklar.g < 23 Then                               'Gdy przekracza
                Deklar.f = 0                                        'ustawiam na zero minut
                Deklar.g = Deklar.g + 1                             'i zwiększam wartość godzin
            Else                                                    'jeżeli przekroczyłem godziny zakresu doby, to
                Deklar.f = 0                                        'ustawiam na zero minut
                Deklar.g = 0                                        'ustawiam na zero godzin
                verdat()                                            'procedura weryfikująca ilę dni ma dany miesiąc
                If Deklar.d < Deklar.wd Then                        'gdy nie przekraczam maksymalnej ilości dni w miesiącu to
                    Deklar.d = Deklar.d + 1                         'zwiększam o 1 dzień
                    If kal = True And Deklar.d = 31 And Deklar.m = 12 And Deklar.y = 9998 Then  'Sprawdzam zaokrąglenie ostatniego
                        blokwerdatjul = True                                                    'dnia dla kal.juljańskiego
                        chkKalendarz.Checked = False
                    End If
                ElseIf Deklar.m < 12 Then                           'jeżeli nie przekraczam miesiąca, to przekraczam dzień
                    Deklar.d = 1                                    'ustawiam wartość dnia na 1
                    Deklar.m = Deklar.m + 1                         'zwiększam miesiąc o jeden
                ElseIf (Deklar.y < 10000 And kal = False Or Deklar.y < 9998 _
                And kal = True) Then                                'Sprawdzam czy rok nie przekracza max. zakresu
                    Deklar.d = 1                                    'ustawiam wartość dnia na 1
                    Deklar.m = 1                                    'ustawiam wartość miesiąca na 1
                    Deklar.y = Deklar.y + 1                         'i zwiększam rok o jeden
                ElseIf Deklar.y = 9998 And kal = True Then          'Sprawdzam czy rok nie przekracza max. zakresu dla kal.juljańskiego
                    Deklar.d = 1                                    'ustawiam wartość dnia na 1
                    Deklar.m = 1                                    'ustawiam wartość miesiąca na 1
                    Deklar.y = Deklar.y + 1                         'i zwiększam rok o jeden
                    blokwerdatjul = True
                    chkKalendarz.Checked = False
                Else                                                'gdy wyszedłem poza zakresy lat,
                    Deklar.g = 23                                   'ustawiam wartość godzin na 23
                    Deklar.f = 59                                   'ustawiam wartość minut na 59
                    ' At the top year the time is pinned to 23:59:59.
                    Deklar.skd = 59                                 'ustawiam wartość sekund na 59
                End If
            End If
            'UWAGA: komenda wykonuje się w 5 krokach. aktualizuje daty, godziny, minuty, sekundy
            Data.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d)       'Ustawiam nową datę z sekundami w Data
            ' Both pickers take the year from Deklar.y here, and Czas takes the seconds from
            ' Deklar.skd.
            Czas.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d, Deklar.g, Deklar.f, Deklar.skd)
        End If
    End Sub

    ''' <summary>
    ''' Marks this form as the caller and settles the three list flags. A flagged list whose combo
    ''' shows its placeholder loses the flag. A flagged list with a pick gets its Wczyt value set to
    ''' 1. An unflagged list has its combo reset to the placeholder and the place fields cleared.
    ''' </summary>
    Private Sub okreslStan()
        Deklar.ojciec = "miastaDMR"                       'Określam, że ojciec rozmowy to miastaDMR
        Deklar.miastaWczyt = 0                              'Określam stan wczytania alfa miejscowości polskich
        Deklar.townWczyt = 0                                'Określam stan wczytania alfa miast zagranicznych
        Deklar.townsWczyt = 0                               'Określam stan wczytania alfa państw zagranicznych
        ' Deklar.cityWczyt(6) is read as bit flags: 4 for the Polish town list, 1 for foreign
        ' towns and 2 for countries. Values above 3 carry the 4 flag, and the exact-value tests
        ' below pick out the 1 and 2 flags whatever else is set.
        If Deklar.cityWczyt(6) > 3 Then                     'Wczytuję dodatkowe przestrzenie w plikach
            ' A combo still showing its " alfabet" placeholder had nothing picked, so its flag is
            ' dropped. For example, 7 with all three combos on placeholders falls to 3, then 2,
            ' then 0. The placeholder texts set below must keep this eight-character prefix with
            ' its leading space, or this test stops matching them.
            If Strings.Left(cboMiasta.Text, 8) = " alfabet" Then    'Zwracamy uwagę na wyzwolenie pustych obszarów
                Deklar.cityWczyt(6) -= 4                    'Ustawiam odpowiednio informację o
            Else
                Deklar.miastaWczyt = 1                      'Wczytaniu alfabetu polskich miejscowości
            End If
        Else
            If Strings.Left(cboMiasta.Text, 8) <> " alfabet" Then   'Wczytuję domyślny tekst z wierszem nr 0
                cboMiasta.Items.Clear()                     'Czyszczę listę comboboxa
                cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
                schowajMiasto()
            End If
        End If
        ' 1, 3, 5 and 7 are the values with the foreign-town flag set.
        If Deklar.cityWczyt(6) = 1 Or Deklar.cityWczyt(6) = 3 _
        Or Deklar.cityWczyt(6) = 5 Or Deklar.cityWczyt(6) = 7 Then  'Wczytuję dodatkowe przestrzenie w plikach
            If Strings.Left(cboTown.Text, 8) = " alfabet" Then      'Zwracamy uwagę na wyzwolenie pustych obszarów
                Deklar.cityWczyt(6) -= 1                    'Ustawiam odpowiednio informację o
            Else                                            'Wczytaniu alfabetu miast zagranicznych
                Deklar.townWczyt = 1
            End If
        Else
            If Strings.Left(cboTown.Text, 8) <> " alfabet" Then     'Wczytuję domyślny tekst z wierszem nr 0
                cboTown.Items.Clear()                       'Czyszczę listę comboboxa
                cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
                schowajMiasto()
            End If
        End If
        ' 2, 3, 6 and 7 are the values with the country flag set.
        If Deklar.cityWczyt(6) = 2 Or Deklar.cityWczyt(6) = 3 _
        Or Deklar.cityWczyt(6) = 6 Or Deklar.cityWczyt(6) = 7 Then  'Wczytuję dodatkowe przestrzenie w plikach
            If Strings.Left(cboTowns.Text, 8) = " alfabet" Then     'Zwracamy uwagę na wyzwolenie pustych obszarów
                Deklar.cityWczyt(6) -= 2                    'Ustawiam odpowiednio informację o
            Else
                Deklar.townsWczyt = 1                       'Wczytaniu alfabetu państw zagranicznych
            End If
        Else
            If Strings.Left(cboTowns.Text, 8) <> " alfabet" Then    'Wczytuję domyślny tekst z wierszem nr 0
                cboTowns.Items.Clear()                      'Czyszczę listę comboboxa
                cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
                schowajMiasto()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Carries a backward step below the start of one picker field into the next larger one,
    ''' mirroring następny. With kal set the lowest year is 1753, and stepping into 1752 sets
    ''' blokwerdatjul and unchecks chkKalendarz.
    ''' </summary>
    Private Sub poprzedni()
        If Deklar.dataznak = "m" Then                           'cofam datę
            Deklar.dataznak = ""
            Deklar.d = Data.Value.Day
            yp = Data.Value.Year
            If Deklar.m > 1 Then                                'Sprawdzam czy dzień nie przekracza liczby dni w miesiącu
                Deklar.m = Deklar.m - 1                         'obliczam miesiąc
                Deklar.y = yp                                   'przypisuję nowy rok do zmiennej ekranowej
                verdat()                                        'procedura weryfikująca ilę dni ma dany miesiąc
                ' The kept day is cut to the new month's length, so 31 March goes back to 28 or 29
                ' February.
                If Deklar.d > Deklar.wd Then                    'sprawdzam czy dzień nie przekracza liczby dni w miesiącu
                    Deklar.d = Deklar.wd                        'i ustawiam go na wartość maksymalną jeżeli tak jest
                End If
            ElseIf yp > -9999 And kal = False Or yp > 1753 And kal = True Then  'Sprawdzam czy rok nie przekracza min. zakresu
                ' Going back from January leads to December of the previous year, which holds any
                ' day because December has 31 days.
                Deklar.m = 12                                   'ustawiam nowy miesiąc na 12
                yp = yp - 1                                     'i cofam rok
            ElseIf yp = 1753 And kal = True Then                'Sprawdzam czy rok nie przekracza min. zakresu dla kal.gregoriań.
                Deklar.m = 12                                   'ustawiam nowy miesiąc na 12
                yp = yp - 1                                     'i cofam rok
                blokwerdatjul = True
                chkKalendarz.Checked = False
            Else
                ' At the lowest year the date stays in January with the day as read.
                Deklar.m = 1                                    'wychodzę poza zakresy lat, ustawiam miesiąc na 1 stycznia
            End If
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d)       'Ustawiam nową datę w Data
        ElseIf Deklar.dataznak = "d" And Deklar.d = 1 Then      'cofam datę
            Deklar.dataznak = ""
            Deklar.m = Data.Value.Month
            yp = Data.Value.Year
            If Deklar.m > 1 Then                                'Sprawdzam czy dzień nie przekracza liczby dni w miesiącu
                Deklar.m = Deklar.m - 1                         'obliczam miesiąc
                Deklar.y = yp                                   'przypisuję nowy rok do zmiennej ekranowej
                verdat()                                        'procedura weryfikująca ilę dni ma dany miesiąc
                ' Stepping back from the 1st lands on the last day of the previous month, for
                ' example from 1 March to 28 or 29 February.
                Deklar.d = Deklar.wd                            'i ustawiam go na wartość maksymalną
            ElseIf yp > -9999 And kal = False Or yp > 1753 And kal = True Then  'Sprawdzam czy rok nie przekracza min. zakresu
                Deklar.d = 31                                   'ustawiam nowy dzień miesiąca na 31
                Deklar.m = 12                                   'ustawiam nowy miesiąc na 12
                yp = yp - 1                                     'i cofam rok
            ElseIf yp = 1753 And kal = True Then                'Sprawdzam czy rok nie przekracza min. zakresu dla kal.gregoriań.
                Deklar.d = 31                                   'ustawiam nowy dzień miesiąca na 31
                Deklar.m = 12                                   'ustawiam nowy miesiąc na 12
                yp = yp - 1                                     'i cofam rok
                blokwerdatjul = True
                chkKalendarz.Checked = False
            Else
                ' At the lowest year the date stays on 1 January.
                Deklar.d = 1                                    'jeżeli wyszedłem poza zakresy lat, ustawiam 1 stycznia
            End If
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d)       'Ustawiam nową datę w Data
        ElseIf Deklar.dataznak = "g" And Deklar.g = 0 Then      'cofam datę i ustawiam ostatnią godzinę
            Deklar.dataznak = ""
            Deklar.d = Data.Value.Day
            Deklar.m = Data.Value.Month
            yp = Data.Value.Year
            ' Hour 0 steps back to 23 on the previous day. At the lowest year the Else below
            ' restores hour 0 and the date stays on 1 January.
            Deklar.g = 23
            If Deklar.d > 1 Then
                Deklar.d = Deklar.d - 1
            ElseIf Deklar.m > 1 Then                            'jeżeli dzień przekracza 1 stycznia,
                Deklar.m = Deklar.m - 1                         'to cofamy miesiąc
                Deklar.y = yp                                   'przypisuję nowy rok do zmiennej ekranowej
                verdat()                                        'procedura weryfikująca ilę dni ma dany miesiąc
                Deklar.d = Deklar.wd                            'i ustawiam go na wartość maksymalną
            ElseIf yp > -9999 And kal = False Or yp > 1753 And kal = True Then  'Sprawdzam czy rok nie przekracza min. zakresu
                Deklar.d = 31                                   'ustawiam nowy dzień miesiąca na 31
                Deklar.m = 12                                   'ustawiam nowy miesiąc na 12
                yp = yp - 1                                     'i cofam rok
            ElseIf yp = 1753 And kal = True Then                'Sprawdzam czy rok nie przekracza min. zakresu dla kal.gregoriań.
                Deklar.d = 31                                   'ustawiam nowy dzień miesiąca na 31
                Deklar.m = 12                                   'ustawiam nowy miesiąc na 12
                yp = yp - 1                                     'i cofam rok
                blokwerdatjul = True
                chkKalendarz.Checked = False
            Else
                Deklar.g = 0                                    'jeżeli wyszedłem poza zakresy lat, ustawiam 0 godzinę
            End If
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d)   'Ustawiam nową datę bez końcowej godziny
        ElseIf Deklar.dataznak = "f" And Deklar.f = 0 Then      'cofam datę i ustawiam 59 ostatnią minutę
            Deklar.dataznak = ""
            Deklar.d = Data.Value.Day
            Deklar.m = Data.Value.Month
            yp = Data.Value.Year
            Deklar.g = Czas.Value.Hour
            ' Minute 0 steps back to 59 of the previous hour, or to 23:59 of the previous day when
            ' the hour is 0. Seconds are set to 0.
            If Deklar.g > 0 Then                                'jeżeli godzina jest różna od zera to
                Deklar.g = Deklar.g - 1                         'obniżam o jeden wartość godzin w doacie
                Deklar.f = 59                                   'podnoszę wartość minuty
                Deklar.skd = 0
            Else                                                'jeżeli godzina ma zero, wchodzę na dzień wcześniej
                Deklar.g = 23
                Deklar.f = 59
                Deklar.skd = 0
                If Deklar.d > 1 Then
                    Deklar.g = 23
                    Deklar.d = Deklar.d - 1                     'dzień obniżam o 1
                ElseIf Deklar.m > 1 Then                        'jeżeli dzień przekracza 1 stycznia,
                    Deklar.g = 23
                    Deklar.m = Deklar.m - 1                     'miesiąc obniżam o 1
                    Deklar.y = yp                               'przypisuję nowy rok do zmiennej ekranowej
                    verdat()                                    'procedura weryfikująca ilę dni ma dany miesiąc
                    Deklar.d = Deklar.wd                        'i ustawiam go na wartość maksymalną
                ElseIf yp > -9999 And kal = False Or yp > 1753 And kal = True Then  'Sprawdzam czy rok nie przekracza min. zakresu
                    Deklar.g = 23
                    Deklar.d = 31                               'ustawiam nowy dzień miesiąca na 31
                    Deklar.m = 12                               'ustawiam nowy miesiąc na 12
                    yp = yp - 1                                 'i cofam rok
                ElseIf yp = 1753 And kal = True Then            'Sprawdzam czy rok nie przekracza min. zakresu dla kal.gregoriań.
                    Deklar.g = 23
                    Deklar.d = 31                               'ustawiam nowy dzień miesiąca na 31
                    Deklar.m = 12                               'ustawiam nowy miesiąc na 12
                    yp = yp - 1                                 'i cofam rok
                    blokwerdatjul = True
                    chkKalendarz.Checked = False
                Else
                    ' At the lowest year the time is pinned to 00:00:00 on 1 January.
                    Deklar.g = 0                                'jeżeli wyszedłem poza zakresy lat, ustawiam 0 godzinę
                    Deklar.f = 0                                'oraz 0 minutę
                    Deklar.skd = 0
                End If
            End If
            Data.Value = New DateTime(yp, Deklar.m, Deklar.d)       'Ustawiam nową datę z sekundami
            ' Seconds reach Czas only when liczSekundy is on; otherwise they are written as 0.
            If Deklar.liczSekundy = True Then
                Czas.Value = New DateTime(yp, Deklar.m, Deklar.d, Deklar.g, Deklar.f, Deklar.skd)
            Else
                Czas.Value = New DateTime(yp, Deklar.m, Deklar.d, Deklar.g, Deklar.f, 0)
            End If
        ElseIf Deklar.dataznak = "s" And Deklar.skd = 0 And kal = True _
        And Deklar.liczSekundy = True Then                      'obniżam ostatni zapis daty
            ' Runs only with kal set and liczSekundy on, and carries the year in Deklar.y like the
            ' forward seconds branch.
            Deklar.dataznak = ""                                'cofam datę
            Deklar.d = Data.Value.Day                           'zapamiętuję wartość daty i czasu do sprawdzenia
            Deklar.m = Data.Value.Month
            Deklar.y = Data.Value.Year
            Deklar.g = Czas.Value.Hour
            Deklar.f = Czas.Value.Minute
            If Deklar.f > 0 Then                                'jeżeli minuta jest różna od zera to
                Deklar.f = Deklar.f - 1                         'obniżam o jeden wartość minut w doacie
                Deklar.skd = 59                                 'sekund na 59
            ElseIf Deklar.g > 0 Then                            'jeżeli minuta ma zero, wchodzę na godzinę wcześniej
                Deklar.g = Deklar.g - 1                         'godzinę obniżam o 1
                Deklar.f = 59                                   'ustawiam minuty na 59
                Deklar.skd = 59                                 'sekund na 59
            Else                                                'ustawiam nową datę bez końcowych wartości
                Deklar.g = 23                                   'ustawiam wartość godzin na 23
                Deklar.f = 59                                   'ustawiam wartość minut na 59
                Deklar.skd = 59                                 'ustawiam wartość sekund na 59
                ' Stepping before midnight goes to the previous day, to the last day of the
                ' previous month, or to 31 December of the previous year. Since this branch
                ' requires kal, only the 1753 limit applies.
                If Deklar.d > 1 Then
                    Deklar.g = 23                               'ustawiam wartość godzin na 23
                    Deklar.d = Deklar.d - 1                     'dzień obniżam o 1
                ElseIf Deklar.m > 1 Then                        'jeżeli dzień przekracza 1 stycznia,
                    Deklar.g = 23                               'ustawiam wartość godzin na 23
                    Deklar.m = Deklar.m - 1                     'miesiąc obniżam o 1
                    ' Deklar.y already holds the year read above, so verdat sees the right year.
                    verdat()                                    'procedura weryfikująca ilę dni ma dany miesiąc
                    Deklar.d = Deklar.wd                        'i ustawiam go na wartość maksymalną
                ElseIf Deklar.y > 1753 And kal = True Then      'Sprawdzam czy rok nie przekracza min. zakresu dla kal.gregoriań.
                    Deklar.g = 23                               'ustawiam wartość godzin na 23
                    Deklar.d = 31                               'ustawiam nowy dzień miesiąca na 31
                    Deklar.m = 12                               'ustawiam nowy miesiąc na 12
                    Deklar.y = Deklar.y - 1                     'i cofam rok
                ElseIf Deklar.y = 1753 And kal = True Then      'Sprawdzam czy rok nie przekracza min. zakresu dla kal.gregoriań.
                    Deklar.g = 23                               'ustawiam wartość godzin na 23
                    Deklar.d = 31                               'ustawiam nowy dzień miesiąca na 31
                    Deklar.m = 12                               'ustawiam nowy miesiąc na 12
                    Deklar.y = Deklar.y - 1                     'i cofam rok
                    blokwerdatjul = True
                    chkKalendarz.Checked = False
                Else                                            'ustawiam nową datę bez końcowych wartości
                    ' At the lowest year the time is pinned to 00:00:00.
                    Deklar.g = 0                                'ustawiam wartość godzin na 0
                    Deklar.f = 0                                'ustawiam wartość minut na 0,
                    Deklar.skd = 0                              '0 sekund
                End If
            End If
            Data.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d)       'Ustawiam nową datę z sekundami w Data
            Czas.Value = New DateTime(Deklar.y, Deklar.m, Deklar.d, _
            Deklar.g, Deklar.f, Deklar.skd)
        End If
    End Sub

    ''' <summary>
    ''' Clears the place fields and switches the screen between Polish and foreign towns according
    ''' to optPolskie. It also resets tetkamiast to "0", so sprawdzDate treats the place as having
    ''' no table row until one is set again.
    ''' </summary>
    Private Sub schowajMiasto()
        txtMiasto.Text = Nothing            'chowam jeszcze podobne pola
        If Deklar.mpol = "z" Then           'pole Państwo schowam, gdy nie jest to polskie miasto
            txtPanstwo.Text = Nothing
        End If
        txtDlugStopien.Text = Nothing
        txtDlugMinuty.Text = Nothing
        txtSzerStopien.Text = Nothing
        txtSzerMinuty.Text = Nothing
        txtStrefa.Text = Nothing
        txtCzasStrefowy.Text = Nothing
        ' Polish towns take fixed N and E letters that are left out of the tab order. In foreign
        ' mode the letters are blanked for entry.
        If optPolskie.Checked = True Then           'polskie miasto
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False
            txtWE.Text = "E"
            txtNS.Text = "N"
            txtPanstwo.Text = "Polska"
            txtWE.TabStop = False
            txtNS.TabStop = False
            txtPanstwo.TabStop = False
            optPolskie.BackColor = Deklar.wybraneMiasta
            optZagraniczne.BackColor = SystemColors.Control
            ' Deklar.mpol is set only after the clearing above, so the test at the top sees the
            ' mode from the previous call.
            Deklar.mpol = "p"
        Else
            cboMiasta.Visible = False               'miasto zagraniczne
            cboTown.Visible = True
            cboTowns.Visible = True
            txtWE.Text = ""
            txtNS.Text = ""
            txtPanstwo.Text = ""
            txtWE.TabStop = True
            txtNS.TabStop = True
            txtPanstwo.TabStop = True
            Deklar.mpol = "z"
            optZagraniczne.BackColor = Deklar.wybraneMiasta
            optPolskie.BackColor = SystemColors.Control
        End If
        lstStrefy.Visible = False
        tetkamiast = "0"
        okinfo = 0
        ' nom equal to 2 locks the town and coordinate fields. Polish mode also locks the country
        ' and hemisphere letters.
        If nom = 2 Then                                 'Polskie miasto
            txtMiasto.ReadOnly = True
        Else
            txtMiasto.ReadOnly = False
        End If
        If nom = 2 Or Deklar.mpol = "p" Then            'Utrudniam zmianę pól
            txtPanstwo.ReadOnly = True
        Else
            txtPanstwo.ReadOnly = False
        End If
        If nom = 2 Then
            txtDlugStopien.ReadOnly = True
        Else
            txtDlugStopien.ReadOnly = False
        End If
        If nom = 2 Then
            txtDlugMinuty.ReadOnly = True
        Else
            txtDlugMinuty.ReadOnly = False
        End If
        If nom = 2 Or Deklar.mpol = "p" Then            'Utrudniam zmianę pól
            txtWE.ReadOnly = True
        Else
            txtWE.ReadOnly = False
        End If
        If nom = 2 Then
            txtSzerStopien.ReadOnly = True
        Else
            txtSzerStopien.ReadOnly = False
        End If
        If nom = 2 Then
            txtSzerMinuty.ReadOnly = True
        Else
            txtSzerMinuty.ReadOnly = False
        End If
        If nom = 2 Or Deklar.mpol = "p" Then            'Utrudniam zmianę pól
            txtNS.ReadOnly = True
        Else
            txtNS.ReadOnly = False
        End If
        ' The zone box is always read-only, so its text comes from code alone.
        txtStrefa.ReadOnly = True                       'Właściwości pola zablokowanego dla wyboru
        txtStrefa.TabStop = False
    End Sub

    ''' <summary>
    ''' Sets the time zone for the chosen place and the year in yp. Nothing is checked until all
    ''' eight place fields are filled; in that case only nom is cleared.
    ''' </summary>
    Private Sub sprawdzDate()
        If txtMiasto.Text <> "" And txtPanstwo.Text <> "" _
        And txtDlugStopien.Text <> "" And txtDlugMinuty.Text <> "" _
        And txtWE.Text <> "" And txtSzerStopien.Text <> "" _
        And txtSzerMinuty.Text <> "" And txtNS.Text <> "" Then          'jeżeli nie wprowadzono pól nie sprawdzam
            ' The table lookup runs only from 1884 on, for a town with a table row (tetkamiast
            ' above 0), with gmtek false and tetka not already "s" or "n".
            If yp >= 1884 And Deklar.tetka <> "s" And Deklar.tetka <> "n" _
            And gmtek = False And Val(tetkamiast) > 0 Then
                If Deklar.mpol = "p" Then               'Sprawdzam, gdy nie ma czasu GMT i stref z lat 30.
                    ' Deklar.ys is the first year the town's table row gives a zone for. Earlier
                    ' years get "m" instead of a lookup.
                    Deklar.ys = Deklar.tetkaPol(tetkamiast, 2)  'Sprawdzam,czy jest pole z datą 30 r.
                Else
                    Deklar.ys = Deklar.tetkaZag(tetkamiast, 2)
                End If
                If yp >= Deklar.ys Then                 'jeżeli pole jest obecne, sprawdzam strefy
                    Deklar.tetka = tetkamiast
                    SprawdzStrefe(1)
                    ' A String compared with Nothing also matches "", so an empty zone leaves
                    ' strefazap unchanged.
                    If Deklar.sc <> Nothing Then        'określam strefę wybraną w ComboBoxie
                        strefazap = Deklar.sc           'Zapamiętuję zmienną w zapasową i przepisuję do zmiennej
                        txtStrefa.Text = Deklar.sc
                    End If
                ElseIf Val(tetkamiast) > 0 And yp < Deklar.ys Then
                    Deklar.sc = "m"                     'Zmieniam w latach wcześniejszych na 30, aby brak tylda,
                    Deklar.tetka = "m"                  'tylko wtedy gdy podane miasto
                    Deklar.zmiana = "n"
                ElseIf Deklar.tetka <> "n" And Deklar.tetka <> "t" Then
                    result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu GMT ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                    If result = MsgBoxResult.Yes Then
                        ' Nearest meridian zone at 15 degrees of longitude per hour, rounded half
                        ' up by Int. lm = 21 gives 1.9, so zone 1; lm = 23 gives 2.03, so zone 2;
                        ' lm = -7 gives 0.03, so zone 0. sct15 keeps a copy of the result.
                        Deklar.sc = Int((Deklar.lm / 15) + 0.5).ToString
                        Deklar.sct15 = Deklar.sc
                        Deklar.tetka = "t"
                        Deklar.zmiana = "0"
                    Else
                        Deklar.sc = "0"
                        Deklar.tetka = "n"
                    End If
                End If
                txtStrefa.Text = Deklar.sc
            ElseIf yp >= 1884 And Deklar.tetka <> "t" And Deklar.tetka <> "s" And Deklar.tetka <> "n" _
            And gmtek = False And tetkamiast = "0" Then    'Sprawdzam, jeżeli nie ma czasu GMT i strefy lat 30.
                ' Reached for a place with no table row (tetkamiast "0", as schowajMiasto leaves
                ' it). Both answers set tetka to "t" or "n", which this test excludes, so the
                ' question is not asked again.
                result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu GMT ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                If result = MsgBoxResult.Yes Then   'Jeżeli użytkownik wyraził to, to przeliczam,
                    Deklar.sc = Int((Deklar.lm / 15) + 0.5).ToString
                    Deklar.sct15 = Deklar.sc
                    Deklar.tetka = "t"
                    Deklar.zmiana = "0"
                Else
                    Deklar.sc = "0"
                    Deklar.tetka = "n"
                End If
                txtStrefa.Text = Deklar.sc
            ElseIf yp < 1884 Then               'Jeżeli data jest wcześniejsza JAK 1884 r.
                ' Before 1884 no zone is used: GMT is unchecked, and both sc and the box get "m".
                chkGMT.Checked = False          'Zmiana na czas strefowy
                Deklar.sc = "m"
                txtStrefa.Text = "m"
                Deklar.tetka = "m"
            End If
        End If
        ' nom is cleared after every check, so the next schowajMiasto call leaves the fields
        ' editable unless nom is set to 2 again.
        nom = 0
    End Sub

    ''' <summary>
    ''' Rewrites the pickers when the zone in Deklar.sc differs from the one last applied in sctab,
    ''' and only when tetka is not "s" and every place field is non-empty. It relies on yp,
    ''' Deklar.m, Deklar.d, Deklar.g and Deklar.f holding the current date and time.
    ''' </summary>
    Private Sub sprawdzZmianeStrefy()
        If (Deklar.tetka <> "s" And txtMiasto.Text _
            <> Nothing And txtPanstwo.Text <> Nothing And txtDlugStopien.Text _
            <> Nothing And txtDlugMinuty.Text <> Nothing And txtWE.Text _
            <> Nothing And txtSzerStopien.Text <> Nothing And txtSzerMinuty _
            .Text <> Nothing And txtNS.Text <> Nothing) Then
            ' Comparing Text with Nothing above also matches "", so an empty field counts as
            ' missing.
            If sctab <> Deklar.sc Then
                If kal = True Then
                    ' Data is rewritten only when the day differs; Czas is then written with
                    ' seconds 0.
                    If Deklar.d <> Data.Value.Day Then
                        Data.Value = New DateTime(yp, Deklar.m, _
                        Deklar.d)
                    End If
                    Czas.Value = New DateTime(yp, Deklar.m, _
                    Deklar.d, Deklar.g, Deklar.f, 0)
                End If
                ' Once the zone is remembered, later calls do nothing until sc changes again.
                sctab = Deklar.sc
            End If
        End If
    End Sub

End Class
