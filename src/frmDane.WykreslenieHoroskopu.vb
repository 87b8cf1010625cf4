' Handles the draw-chart button on the data form. It checks the chart type chosen in the menu
' (horoskop) against the kind of data loaded (nieradixc, or nieradixA and nieradixB for two-person
' charts) and the mode counter ctr, and rejects incomplete input, unsupported pairings and cases
' outside the demo limits, each with a message box. It then copies the form's date, place,
' coordinates, zone and comment into shared module-level variables. Finally it hides this form and
' frmAstrolog and opens the form that draws the selected chart, usually after a wprowadz or
' wprowadzA call has filled in the remaining shared data.
Partial Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each rejection ends the handler with Exit Sub before any shared variable is written, so a
    ''' failed check leaves the earlier chart state as it was.
    ''' </summary>
    Private Sub cmdWykreslHoroskop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWykreslHoroskop.Click
        Dim i As Short
        'On Error GoTo L0
        MozliwoscWpisuMiast()
        nieradixc = nieradixc
        ' Akcept is read right after MozliwoscWpisuMiast runs; when it is False the click does
        ' nothing at all.
        If Not Akcept Then Exit Sub
        ' An empty or "menu" type means no chart type was picked, so the menu is reloaded in mode
        ' 1 and this form is hidden; "doradixu" reloads it in mode 2 but keeps the form visible.
        If horoskop = "menu" Or horoskop = "" Then
            wczytajMenu(1)
            Me.Hide()
            MsgBox("Wybierz z menu typ sporządzanego horoskopu", MsgBoxStyle.Exclamation + _
             MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
            Exit Sub
        ElseIf horoskop = "doradixu" Then
            wczytajMenu(2)
            MsgBox("Wybierz powtórnie z menu typ sporządzanego horoskopu", MsgBoxStyle.Exclamation + _
             MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
            Exit Sub
        ElseIf (ctr < 4 And nieradixc <> "Projekt" And Strings.Left(nieradixc, 8) <> _
         "Dyrekcje" And Strings.Left(nieradixc, 9) <> "Progresje" And nieradixc <> _
         "Kontakt") And (cboDomy.Text = "" Or txtStrefa.Text = "" Or txtMiasto.Text = "" _
         Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" _
         Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" _
         Or txtNS.Text = "") Then
            MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", MsgBoxStyle.Exclamation + _
             MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
            Exit Sub
        End If
        ' Drawing a chart onto data of the same derived type is refused; radix is exempt, so radix
        ' data may be redrawn as radix.
        If horoskop <> "radix" And horoskop = LCase(nieradixc) Then
            MsgBox("Wykreślenie horoskopu do horoskopu tego samego typu nie ma sensu", _
             MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
            Exit Sub
        End If
        ' In mode 1, a radix can only come from radix-like sources (radix, conception, ephemeris
        ' chart, eclipses, planetary charts, moon phase), and any other chart type needs plain
        ' radix data.
        If ctr = 1 Then
            If horoskop = "radix" And nieradixc <> "Radix" And nieradixc <> _
             "Poczęcie" And nieradixc <> "Horoskop efemerydalny" And _
             Strings.Left(nieradixc, 9) <> "Zaćmienie" And Strings.Right(nieradixc, 10) <> _
             "planetarny" And nieradixc <> "Faza Księżyca" Then
                MsgBox("Horoskop radix może być wykonany tylko dla danych radixowych", _
                 MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf horoskop <> "radix" And nieradixc <> "Radix" Then
                MsgBox("Horoskop może być wykonany tylko do radixu", MsgBoxStyle.Exclamation _
                 + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            End If
        ElseIf ctr = 2 Then
            If nieradixc = "" Then
                MsgBox("Ten horoskop może być wykonany tylko dla horoskopu rzeczywistego", _
                 MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            End If
        Else
            ' Mode 4 requires both loaded charts to be radix, and mode 5 refuses a contact chart
            ' as either input.
            If ctr = 4 And (nieradixA <> "Radix" Or nieradixB <> "Radix") Then
                MsgBox("Ten horoskop można wykonać tylko dla dwóch horoskopów radixowych", _
                 MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf ctr = 5 And (Strings.Left(nieradixA, 7) = "Kontakt" Or Strings.Left(nieradixB, 7) = _
             "Kontakt") Then
                MsgBox("Horoskopu kontaktowego nie można wykonać do innego horoskopu kontaktowego", _
                 MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                Exit Sub
            ElseIf ctr = 4 Or ctr = 5 Or ctr = 6 Then
                ' A nested single-line If that picks the adjective for the messages: contact,
                ' relational, or comparative for everything else.
                If Strings.Left(horoskop, 7) = "kontakt" Then wyraz = "kontaktowego" _
                 Else If horoskop = "relacja" Then wyraz = "relacyjnego" Else wyraz = "porównawczego"
                If kontA = 0 And kontB = 0 Then
                    MsgBox("Nie wprowadzono danych 1 i 2 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation + _
                     MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                    Exit Sub
                ElseIf kontA = 0 Then
                    MsgBox("Nie wprowadzono danych 1 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation + _
                     MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                    Exit Sub
                ElseIf kontB = 0 Then
                    MsgBox("Nie wprowadzono danych 2 dla horoskopu " & wyraz, MsgBoxStyle.Exclamation + _
                     MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                    Exit Sub
                ElseIf (horoskop = "relacja" Or Strings.Left(horoskop, 7) = "kontakt") And _
                 (bezdomA = "t" Or bezdomB = "t") Then
                    MsgBox("Horoskopu " & wyraz & " nie można zrobić dla horoskopu z czasem nieznanym", MsgBoxStyle.Exclamation + _
                     MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                    Exit Sub
                ElseIf horoskop <> "partner" And nieradixA = "Projekt" Or (horoskop = _
                  "relacja" Or Strings.Left(horoskop, 7) = "kontakt") And nieradixB = "Projekt" Then
                    MsgBox("Horoskopu " & wyraz & " nie można zrobić dla horoskopu projektowanego", _
                     MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                    Exit Sub
                ElseIf horoskop = "relacja" And Not ((nieradixA = "Radix" Or nieradixA = _
                 "Solariusz" Or nieradixA = "Lunariusz" Or nieradixA = "Planetariusz" Or _
                 Strings.Left(nieradixA, 3) = "Pow" Or nieradixA = "Tranzyty" Or nieradixA = _
                 "Poczęcie") And (nieradixB = "Radix" Or nieradixB = "Solariusz" Or _
                 nieradixB = "Lunariusz" Or nieradixB = "Merkuriusz" Or nieradixB = "Wenusjusz" _
                 Or nieradixB = "Marsjusz" Or Strings.Left(nieradixB, 3) = "Pow" Or nieradixB = _
                 "Tranzyty" Or nieradixB = "Poczęcie")) Then
                    MsgBox("Horoskopu " & wyraz & " nie można zrobić dla horoskopu z czasem nieznanym", MsgBoxStyle.Exclamation + _
                     MsgBoxStyle.OkOnly, "Wprowadzanie danych horoskopowych z formularza danych")
                    Exit Sub
                End If
            End If
        End If
        ' The demo check applies only to partner and contact charts and accepts the two fixed
        ' sample people from the OSOBY list in either A/B order, each matched by name and birth
        ' date.
        If Not (osobaA1 = "Jan Kowalski" And yyA = 1970 And mmA = 1 And ddA = 2 _
         And osobaB1 = "Zofia Malinowska" And yyB = 1973 And mmB = 5 And ddB = 25 Or _
         osobaB1 = "Jan Kowalski" And yyB = 1970 And mmB = 1 And ddB = 2 _
         And osobaA1 = "Zofia Malinowska" And yyA = 1973 And mmA = 5 And ddA = 25) _
         And (horoskop = "partner" Or Strings.Left(horoskop, 7) = "kontakt") Then
            If horoskop = "partner" Then
                MsgBox("Horoskop porównawczy w wersji DEMO można wykonać jedynie dla Jana " & _
                 "Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY", _
                 MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Opisy interpretacyjne horoskopu porównawczego")
                Exit Sub
            ElseIf Strings.Left(horoskop, 7) = "kontakt" Then
                MsgBox("Horoskop kontaktowy w wersji DEMO można wykonać jedynie dla Jana " & _
                 "Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY", _
                 MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Opisy interpretacyjne horoskopu kontaktowego")
                Exit Sub
            End If
        End If
        ' A screen size in the 800–1279 by 600–719 pixel range switches the request to the clock
        ' display (lw "z") whatever type was chosen.
        If pixX >= 800 And pixX < 1280 And pixY >= 600 And pixY < 720 Then
            lw = "z"
            horoskop = "zegar"
            zegasp = False
        End If
        If jestastro Then jestastro = False : bmtx = 0 : bmty = 0
        If horoskop = "radix" Then nieradix = "Radix"
        wloz = True
        ' From here on the form's values overwrite the shared chart variables that the drawing
        ' forms read.
        y = Data.Value.Year : m = Data.Value.Month : d = Data.Value.Day : g = Data.Value.Hour : f = Data.Value.Minute
        mt = Trim(txtMiasto.Text) 'miejsce urodzin
        ptw = Trim$(txtPanstwo.Text) 'państwo
        l1m = txtDlugStopien.Value
        l2m = txtDlugMinuty.Value
        ' Degrees and minutes become decimal degrees, for example 21° 30' gives 21 + 30/60 = 21.5.
        ' West longitude and south latitude are stored as negatives, so 21° 30' W is -21.5.
        lm = l1m + l2m / 60 'długość geograficzna
        If txtWE.Text = "W" Then lm = -lm
        b1m = txtSzerStopien.Value 'szer.geo.
        b2m = txtSzerMinuty.Value
        bm = b1m + b2m / 60
        If txtNS.Text = "S" Then bm = -bm
        sc = txtStrefa.Text 'strefa czasowa
        scdek = sc
        plec = txtPlec.Text 'płeć
        komentarz = txtKomentarz.Text 'komentarz
        ' A True comparison is -1 in VB, so tpd is 1 for "tranzyty", 2 for a type starting
        ' "progr", 3 for one starting "dyrek", and 0 otherwise.
        tpd = -(horoskop = "tranzyty") - 2 * (Strings.Left(horoskop, 5) = "progr") - _
         3 * (Strings.Left(horoskop, 5) = "dyrek")
        ' These fields are loaded only when a radix is drawn from data that was not itself a
        ' radix; an empty house box falls back to the default system sysd.
        If horoskop = "radix" And nieradixc <> "Radix" Then
            spb = 0
            If cboDomy.Text = "" Then
                sd = sysd 'system domów
            Else
                sd = cboDomy.Text
            End If
            If lblCzas.Text = "czas rzeczywisty" Then
                unic = 1 'rodzaj czasu
            Else
                ' Any label text other than the two known time kinds leaves unic unchanged.
                If lblCzas.Text = "czas efemerydalny" Then unic = 0 'rodzaj czasu
            End If
            imienazw = txtImie.Text & " " & txtNazwisko.Text 
            nazwis = txtNazwisko.Text 
            osoba1 = txtImie.Text & " " & txtNazwisko.Text
            datybiez()
            osoba2 = databiez : osoba3 = mt
            ' The country is appended to the place only when it is not "Polska".
            If Trim(ptw) <> "Polska" Then osoba3 = mt & " " & Trim(ptw)
        End If
        If horoskop = "partner" Or Strings.Left(horoskop, 7) = "kontakt" Then 'horoskop porównawczy lub kontaktowy
            sd = sysd
            ' With True = -1, partner gives typ = 1 - 2*(-1) = 3 and contact charts give 1. On the
            ' other branch, ctr above 1 gives typ 2 and ctr 1 gives 1.
            typ = 1 - 2 * (horoskop = "partner")
        Else
            typ = 1 - (ctr > 1)
        End If
        If ctr < 4 Then 'zapisanie komentarza do radixu
            AktForm = 1 : wyraz = "" : kome1 = "" : kome2 = "" : kome3 = ""
            ' The comment is split into up to three lines kome1 to kome3 of at most 40 characters.
            ' Characters build up a word until a space, and the word plus a space then goes into
            ' the first line that still has room; a line stays open only while the next one is
            ' empty. For example, "ab cd" puts "ab " in kome1 at the space.
            For i = 1 To Len(txtKomentarz.Text)
                If Mid(txtKomentarz.Text, i, 1) <> " " Then
                    wyraz = wyraz & Mid(txtKomentarz.Text, i, 1)
                ElseIf Len(kome1 & wyraz & " ") <= 40 And kome2 = "" Then
                    kome1 = kome1 & wyraz & " " : wyraz = ""
                ElseIf Len(kome2 & wyraz & " ") <= 40 And kome3 = "" Then
                    kome2 = kome2 & wyraz & " " : wyraz = ""
                ElseIf Len(kome3 & wyraz & " ") <= 40 Then
                    kome3 = kome3 & wyraz & " " : wyraz = ""
                End If
            Next i
            ' The last word has no trailing space and is placed by the same rule, so "ab cd" ends
            ' as kome1 = "ab cd".
            If kome1 = "" Then
                kome1 = wyraz
            ElseIf kome2 = "" And Len(kome1 & wyraz & " ") <= 40 Then
                kome1 = kome1 & wyraz
            ElseIf kome2 = "" Then
                kome2 = wyraz
            ElseIf kome3 = "" And Len(kome2 & wyraz & " ") <= 40 Then
                kome2 = kome2 & wyraz
            ElseIf kome3 = "" Then
                kome3 = wyraz
            ElseIf Len(kome3 & wyraz & " ") <= 40 Then
                kome3 = kome3 & wyraz
            End If
            wyraz = ""
            If horoskop = "tranzegar" Then
                wprowadzA()
                ' The transit clock reuses frm1 with lw "t" and typ 2; zegasp and gFlag are set
                ' before frm1 is shown.
                nieradix = "Zegar tranzytowy" : lw = "t" : typ = 2
                Me.Hide() : frmAstrolog.Hide()
                gFlag = 1
                zegasp = True
                wloz = True
                frm1.Show()
            ElseIf horoskop = "tranzyty" Then
                nieradix = "Tranzyty"
                wprowadzA()
                ' Demo limit: transits are allowed only for one of the two sample people stored in
                ' the A slot by wprowadzA.
                If Not (osobaA1 = "Jan Kowalski" And yyA = 1970 And mmA = 1 And ddA = 2 _
                 Or osobaA1 = "Zofia Malinowska" And yyA = 1973 And mmA = 5 And _
                ddA = 25) Then
                    MsgBox("Horoskop tranzytowy w wersji DEMO można wykonać jedynie dla Jana " & _
                     "Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY", _
                     MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Opisy interpretacyjne horoskopu tranzytowego")
                    Exit Sub
                Else
                    lw = "t" : aw = "1" : typ = 2
                    Me.Hide() : frmAstrolog.Hide()
                    frmMiastaDMR.Show()
                    wpiszPodtytuł()
                    frmAstrolog.Show()
                    Exit Sub
                End If
            ElseIf horoskop = "tranzOkres" Then
                wprowadzA()
                ' With kw = 2 and rw = 2, y = 1000*2 + 10*2 + 2 = 2022. With pw = 5, yp = 2000 +
                ' 20 + 2 = 2022, and with tw = 6, yk = 2000 + 15 + 6 + 1 = 2022. The period
                ' therefore runs from 1 January to 31 December of that single year.
                lw = "t" : okresowe = "t" : pw = 5 : kw = 2 : rw = 2 : tw = 6
                cykl = 4
                y = 1000 * kw + 10 * rw + 2 : m = 1 : d = 1 : g = 0 : f = 0
                mp = 1 : dp = 1 : gp = 0 : fp = 0
                dk = 31 : mk = 12 'miesiąc
                yp = 1000 * kw + 4 * pw + 2
                ' Only pewu(7) to pewu(11) become True; the other 13 entries are False.
                For i = 1 To 18 : pewu(i) = (i > 6 And i < 12) : Next
                ezak = True
                yk = 1000 * kw + 3 * pw + tw + 1
                Me.Hide()
                frmAstrolog.Hide()
                FrmAspektyK.Show()
                frmAstrolog.Show()
                Exit Sub
            ElseIf horoskop = "tranzGraf" Then
                wprowadzA()
                ' The transit graph sets its own cycle and step values and switches off aspefem
                ' before frmMR is shown.
                lw = "t" : okresowe = "t" : rw = 2 : kw = 4 : aspefem = False : pw = 1 : tw = 2
                cykl = 4
                Me.Hide()
                frmAstrolog.Hide()
                frmMR.Show()
                frmAstrolog.Show()
                Exit Sub
            ElseIf horoskop = "solariusz" Then
                wprowadzA()
                typ = 1
                nieradix = "Solariusz"
                lw = "s"
                Me.Hide()
                frmAstrolog.Hide()
                frmMiastaMR.Show()
                wpiszPodtytuł()
                frmAstrolog.Show()
                Exit Sub
            Else
                wprowadz()
                Me.Hide()
                frmAstrolog.Hide()
                wloz = True
                frm1.Show()
            End If
        ElseIf ctr > 3 And ctr < 7 Then
            ' Modes 4 to 6 draw two-person charts; the interpretation menu is shown only when both
            ' inputs are radix and opisporow is set.
            If horoskop = "partner" Then
                nieradix = "Porównanie"
                lw = "p"
                Me.Hide()
                frmAstrolog.Hide()
                frmAstrolog.mnuInterpretuj.Visible = (nieradixA = "Radix" And nieradixB = "Radix" And opisporow)
                wloz = True
                frm1.Show()
            ElseIf Strings.Left(horoskop, 7) = "kontakt" Then
                ' The contact variant is passed as bw: "kontaktKrot" gives 1, "kontaktStar" gives
                ' 2, and any other contact type gives 3.
                If horoskop = "kontaktKrot" Then
                    bw = "1"
                ElseIf horoskop = "kontaktStar" Then
                    bw = "2"
                Else
                    bw = "3"
                End If
                nieradix = "Kontakt" 'horoskop porównawczy
                lw = "k"
                Me.Hide()
                frmAstrolog.Hide()
                frmMiasta.Show()
                frmAstrolog.Show()
                wpiszPodtytuł()
                frmAstrolog.Show()
                Exit Sub
            End If
        End If
        ' Only paths that did not exit earlier reach this point (the clock, default and partner
        ' paths among them), and they set the title on frmAstrolog before showing it.
        wpiszTytuł()
        frmAstrolog.Show()
        Exit Sub
L0:     błąd()
    End Sub

End Class
