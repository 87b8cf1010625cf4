' Handles the settings form: accepting either loads fixed defaults into the numbered iDruk slots
' or reads the controls into them, then saves and either calls koniec or returns to the menu.
' Cancelling undoes only what the sub-dialogs opened from here changed. It restores from the
' remembered *Pam values and from the slots that hold the last accepted settings. The object,
' range, form-colour and screen-colour buttons hide this form and the main one, raise a flag that
' cancel later checks, and open their own form. The resize handler scales eleven main controls
' from a 990 by 687 design layout stored in the karta arrays.
Imports System.IO

Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the iDruk slots either with defaults or from the controls, then saves them and leaves
    ''' the form, by restart or by returning to the menu.
    ''' </summary>
    Private Sub cmdAkceptuj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAkceptuj.Click

        ' In "nasze" mode the slots get fixed defaults instead of control values; answering
        ' anything but Yes returns before any slot is touched.
        If wyraz = "nasze" Then
            Dim odp As Integer
            odp = MsgBox("Czy na pewno chcesz zmienić ustawienia programu na standardowe ?" & vbCrLf & _
                         "Po zmianie ustawień Astrolog zostanie uruchomiony ponownie", _
                         MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana ustawień systemowych programu")
            If odp <> vbYes Then Exit Sub
            ' **** DRUK ****
            'Druk grafiki w kolorze
            iDruk(1) = 1 'tak

            'Druk na kolorowych drukarkach monochromatyczny
            wydruk_mono = False

            'Jałowe promienie
            iDruk(2) = 5  'kwinkunks tak

            'Aspekty linie
            iDruk(3) = 1  'tak

            'Kolorowe tło, punkty, linie
            iDruk(4) = 111

            iDruk(5) = 1

            'Czas średni
            iDruk(6) = 0

            'Wyświetlane obiekty
            iDruk(7) = 79
            wczytajObiekty()

            'Sortowanie interpretacji
            iDruk(8) = 0

            'Rodzaj interpretacji
            iDruk(9) = 2  'pojedyncze

            'Godzina planetarna
            iDruk(10) = 1
            ' Slots 11 and 12 are set before wczytajFige. Cancel pairs the same call with figa
            ' taken back from slot 12.
            iDruk(11) = 1
            iDruk(12) = 48
            wczytajFige()
            'Sygnifikatory
            iDruk(13) = 0
            'Kolorystyka formularzy
            iDruk(14) = 1
            'Węzeł średni
            iDruk(15) = 0
            'Domy tranzytowe
            iDruk(16) = 1
            'Wycinanie portretów z Efemeryd
            iDruk(17) = 1
            wytnij = True
            'Orientacja
            iDruk(18) = 1
            orient = False
            lupOrient = False
            'Aspekty domów
            iDruk(19) = 0
            'Centrum międzygalaktyczne
            iDruk(20) = 1
            'Preferowany czas
            iDruk(21) = 1
            ' Slots 22, 24 and 29 are written only in this branch; the user branch below leaves
            ' them as they were.
            iDruk(22) = 45
            'System tropikalny
            iDruk(23) = 0
            iDruk(24) = 3
            iDruk(25) = 1
            'Styl XP
            iDruk(26) = 1
            iDruk(27) = 1
            'Animacja
            iDruk(28) = 1
            iDruk(29) = 0
            'Druk PDF
            iDruk(30) = 1
            'Sekundy
            iDruk(31) = 0
            'OOB
            iDruk(32) = 0

            ' **** UKLAD DOMÓW ****

            sysd = "Placidus"
            ' The restart promised above, which reads these settings back.
            wyrazOpa = "formularz"

        Else
            'DRUK
            'Druk grafiki w kolorze
            If optDrukKolor.Checked Then
                iDruk(1) = 1 'tak
            Else
                iDruk(1) = 0 'nie
            End If

            'Jałowe promienie
            If Me.optJalowyNie.Checked Then
                ' If optJalowyNie is off and the combo text matches none of the three strings,
                ' slot 2 keeps its previous value.
                iDruk(2) = 0
            ElseIf Me.cboJalowy.Text = "Półsekstyl i kwinkunks Nie" Then
                iDruk(2) = 1
            ElseIf Me.cboJalowy.Text = "Kwinkunks Tak" Then
                iDruk(2) = 5
            ElseIf Me.cboJalowy.Text = "Półsekstyl i kwinkunks Tak" Then
                iDruk(2) = 7
            End If

            'Aspekty linie
            If Me.chkLinieAsp.Checked Then
                iDruk(3) = 1
            Else
                iDruk(3) = 0
            End If

            'Kolorowe tło, punkty, linie
            iDruk(4) = 100 * tlo
            ' Slot 4 packs three settings into decimal digits: hundreds hold tlo, tens kolZyw,
            ' ones kolAsp. For example, tlo 2 with kolZyw on and kolAsp off gives 200 + 10 = 210.
            ' The default 111 is tlo 1 with both on.
            If kolZyw Then
                iDruk(4) = iDruk(4) + 10
            End If
            If kolAsp Then
                iDruk(4) = iDruk(4) + 1
            End If

            iDruk(5) = 1 'tak

            'Czas średni
            If Me.optSredni.Checked Then
                iDruk(6) = 0
            Else
                iDruk(6) = 1
            End If

            'Wyświetlane obiekty
            iDruk(7) = wyswietl

            'Sortowanie interpretacji
            If Me.cboInterpretTra.Text = "Sortowanie chronologiczne" And Me.cboInterpretRad.Text = "Sortowanie planetarne" Then
                ' sortmode is twice the transit order index (chronological 0, planetary 1,
                ' planetary-chronological 2), plus 1 when the radix combo says planetary.
                ' Planetarno-chronologiczne with planetarne gives 2*2 + 1 = 5. Any other pair of
                ' texts leaves sortmode, and so slot 8, unchanged.
                sortmode = 1
            ElseIf Me.cboInterpretTra.Text = "Sortowanie chronologiczne" And Me.cboInterpretRad.Text = "Sortowanie tematyczne" Then
                sortmode = 0
            ElseIf Me.cboInterpretTra.Text = "Sortowanie planetarne" And Me.cboInterpretRad.Text = "Sortowanie planetarne" Then
                sortmode = 3
            ElseIf Me.cboInterpretTra.Text = "Sortowanie planetarne" And Me.cboInterpretRad.Text = "Sortowanie tematyczne" Then
                sortmode = 2
            ElseIf Me.cboInterpretTra.Text = "Sortowanie planetarno-chronologiczne" And Me.cboInterpretRad.Text = "Sortowanie planetarne" Then
                sortmode = 5
            ElseIf Me.cboInterpretTra.Text = "Sortowanie planetarno-chronologiczne" And Me.cboInterpretRad.Text = "Sortowanie tematyczne" Then
                sortmode = 4
            End If
            iDruk(8) = sortmode

            'typ interpretacji
            If optTradycyjne.Checked Then
                iDruk(9) = 0
            ElseIf optPodwojne.Checked Then
                iDruk(9) = 1
            ElseIf optPojedyncze.Checked Then
                iDruk(9) = 2
            Else
                iDruk(9) = 3
            End If
            ' WczytajWladztwo runs with slot 9 already updated, as it does in the optDefiniowane
            ' handler.
            WczytajWladztwo()

            'Godzina planetarna
            If Me.chkGodzinaPlanetarna.Checked Then
                iDruk(10) = 1
            Else
                iDruk(10) = 0
            End If

            If Me.optMyszNie.Checked Then
                ' With none of the three mouse options checked, slot 11 keeps its previous value.
                iDruk(11) = 0
            ElseIf Me.optMyszLeon.Checked Then
                iDruk(11) = 1
            ElseIf Me.optMyszSabian.Checked Then
                iDruk(11) = 2
            End If
            iDruk(12) = figa

            'Sygnifikatory
            If Me.chkSygnif.Checked Then
                iDruk(13) = 1
            Else
                iDruk(13) = 0
            End If

            'KOLORY
            If kolform = 0 Then 'gdy brak kolorystyki przy pierwszym uruchomieniu
                ' A zero kolform is replaced by kolFormPam without asking for a restart. Otherwise
                ' the old slot 14 is compared before it is overwritten, or a colour change could
                ' never be detected.
                kolform = kolFormPam
            Else
                If iDruk(14) <> kolform Then wyrazOpa = "formularz"
            End If
            iDruk(14) = kolform

            'Wezeł Średni
            If Me.optWezełSredni.Checked Then
                iDruk(15) = 0
            Else
                iDruk(15) = 1
            End If

            'Domy Tranzytowe
            If Me.chkDomyTran.Checked Then
                iDruk(16) = 1
            Else
                iDruk(16) = 0
            End If

            'Wycinanie portretów z Efemeryd
            If Me.chkWycinanie.Checked Then
                iDruk(17) = 1
            Else
                iDruk(17) = 0
            End If

            'Orientacja
            If Me.optPion.Checked Then
                iDruk(18) = 1
            Else
                iDruk(18) = 0
            End If

            'Aspekty domów
            If Me.chkAspektyDomy.Checked Then
                iDruk(19) = 1
            Else
                iDruk(19) = 0
            End If

            'Centrum miedzygalaktyczne
            If Me.chkCentruj.Checked Then
                iDruk(20) = 1
            Else
                iDruk(20) = 0
            End If

            'Preferowany czas
            If asma Then
                iDruk(21) = 1
            Else
                iDruk(21) = 0
            End If

            'System tropikalny czy syderyczny
            If Me.optTropikalny.Checked Then
                ' These ayanamsa strings match the texts optSyderyczny_CheckedChanged writes into
                ' cboAyanamsa; an unlisted text leaves slot 23 unchanged.
                iDruk(23) = 0
            Else
                If Me.cboAyanamsa.Text = "Lahiri" Then
                    iDruk(23) = 1
                ElseIf Me.cboAyanamsa.Text = "Krishnamurti" Then
                    iDruk(23) = 2
                ElseIf Me.cboAyanamsa.Text = "B.V.Raman" Then
                    iDruk(23) = 3
                ElseIf Me.cboAyanamsa.Text = "Fagan-Bradley" Then
                    iDruk(23) = 4
                ElseIf Me.cboAyanamsa.Text = "Galaktyczny Równik 5° Sag" Then
                    iDruk(23) = 5
                End If
            End If

            If ter = True Then
                iDruk(25) = 1
            Else
                iDruk(25) = 0
            End If

            'Styl XP
            If stylXP <> Me.chkStylXP.Checked Then
                ' Slot 26 is written only when the checkbox differs from the current stylXP, and
                ' only that difference asks for a restart. Because this follows the colour check,
                ' it replaces "formularz" when both change: the message shown differs, but the
                ' restart path below is the same.
                If Me.chkStylXP.Checked Then
                    iDruk(26) = 1
                Else
                    iDruk(26) = 0
                End If
                wyrazOpa = "stylXP"
            End If

            If Me.optEgipskie.Checked Then
                iDruk(27) = 1
            Else
                iDruk(27) = 0
            End If

            'Animacja
            If Me.optAnimacjaTak.Checked Then
                iDruk(28) = 1
            Else
                iDruk(28) = 0
            End If

            'Druk PDF
            If Me.chkPDF.Checked Then
                iDruk(30) = 1
            Else
                iDruk(30) = 0
            End If

            'Sekundy
            If Me.chkSekundy.Checked Then
                iDruk(31) = 1
            Else
                iDruk(31) = 0
            End If

            'OOB
            If Me.chkOOB.Checked Then
                iDruk(32) = 1
            Else
                iDruk(32) = 0
            End If

        ' Still inside the user branch. The defaults branch skips wczytajUstawienia, the domy.txt
        ' write and the restart message, and sets sysd only in memory.
        wczytajUstawienia()

        'ZAPISANIE DOMY
        If domyNum > 0 Then FileClose(domyNum)
        ' Any file still open on domyNum is closed first, then a free number is taken. If no house
        ' option is checked, sysd keeps its previous value.
        domyNum = FreeFile()
        If optPlacidus.Checked Then
            sysd = "Placidus"
        ElseIf optKoch.Checked Then
            sysd = "Koch"
        ElseIf optRegiomontanus.Checked Then
            sysd = "Regiomontanus"
        ElseIf optAlcabitius.Checked Then
            sysd = "Alcabitius"
        ElseIf optPorfiriusz.Checked Then
            sysd = "Porfiriusz"
        ElseIf optCampanus.Checked Then
            sysd = "Campanus"
        ElseIf optTopocentryczne.Checked Then
            sysd = "Topocentryczne"
        ElseIf optOdAsc.Checked Then
            sysd = "Równe od Asc"
        ElseIf optOdMC.Checked Then
            sysd = "Równe od MC"
        End If
        ' OpenMode.Output truncates domy.txt, so afterwards it holds only the chosen house system
        ' name.
        FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
        Print(domyNum, sysd)
        FileClose(domyNum)

        If wyrazOpa = "formularz" Then
            MsgBox("Aby wprowadzić zmiany kolorystyki formularzy konieczne jest ponowne uruchomienie Astrologa." & vbCrLf & _
            "Po zmnianie ustawień program Astrolog zostanie uruchomiony ponownie", MsgBoxStyle.Information, "Zmiana kolorystyki formularzy")
        ElseIf wyrazOpa = "stylXP" Then
            MsgBox("Aby zmienić styl XP formularzy konieczne jest ponowne uruchomienie Astrologa." & vbCrLf & _
            "Po zmnianie ustawień program Astrolog zostanie uruchomiony ponownie", MsgBoxStyle.Information, "Zmiana stylu XP formularzy")
        End If

        End If       'Z IF wyraz="nasze"

        ' Runs for both branches, once the slots are filled.
        ZapiszUstawienia()

        If lupka Then orient = True

        'ZAMYKANIE

        If wyrazOpa = "formularz" Or wyrazOpa = "stylXP" Then
            Me.Cursor = Cursors.WaitCursor
            ' stylXP is folded into "formularz" before koniec, so koniec sees one value for either
            ' reason.
            wyrazOpa = "formularz"
            koniec()
            Me.Cursor = Cursors.Default
        Else
            ' Without a restart, the main form stays hidden while this form closes and the menu is
            ' rebuilt, then it is shown again.
            frmAstrolog.Hide()
            Me.Close()
            horoskop = "menu"
            wczytajMenu(1)
            frmMenuShow()
            frmAstrolog.Show()
        End If

    End Sub 'cmdAkceptuj

    ''' <summary>
    ''' Each restore below runs only if its flag was raised by the matching button further down, so
    ''' sub-dialogs not opened this time are left alone.
    ''' </summary>
    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        If zmianaObiektów Then
            ' figa and wyswietl come back from slots 12 and 7, which hold the last accepted
            ' values, and each is reloaded by its routine.
            figa = iDruk(12)
            wczytajFige()
            wyswietl = iDruk(7)
            wczytajObiekty()
            Dim c As Short
            For c = 0 To 3
                Dim p As Short
                For p = 1 To 20
                    ' In each of the four rows, positions 1 to 20 are first switched on. Positions
                    ' 0, 6, 12, 16, 17, 19 and 20 are then overwritten by their display flags,
                    ' with both 0 and 20 following wysPkt.
                    WybranaPlaneta(c, p) = True
                Next
                WybranaPlaneta(c, 0) = wysPkt
                WybranaPlaneta(c, 6) = wysCer
                WybranaPlaneta(c, 12) = wysEri
                WybranaPlaneta(c, 16) = wysCzK
                WybranaPlaneta(c, 17) = wysChi
                WybranaPlaneta(c, 19) = wysVtx
                WybranaPlaneta(c, 20) = wysPkt
            Next
        End If
        ' Setting Checked raises the option's CheckedChanged. Checking optDefiniowane this way,
        ' unless it is already checked, runs its handler, which calls WczytajWladztwo and hides
        ' the forms.
        iDruk(9) = władPam 'ustawienie interpretacji sprzed zmiany
        If iDruk(9) = 0 Then
            optTradycyjne.Checked = True
        ElseIf iDruk(9) = 1 Then
            optPodwojne.Checked = True
        ElseIf iDruk(9) = 2 Then
            optPojedyncze.Checked = True
        ElseIf iDruk(9) = 3 Then
            optDefiniowane.Checked = True
        End If
        If zmianaKoloru Then
            tlo = tloPam
            kolZyw = kolZywPam
            kolAsp = kolAspPam
            asma = asmaPam
            ter = terPam
        End If
        If zmianaZakresu Then
            ' Directory.GetFiles throws if the Zakres folder is missing. Each file whose extension
            ' is exactly ".old" is copied over its ".dat" twin, so zakres.old also becomes
            ' zakres.dat before the separate copy to zakres.txt.
            For Each PliczekZakresu As String In Directory.GetFiles(Application.StartupPath & "\Zakres")
                If System.IO.Path.GetExtension(PliczekZakresu) = ".old" Then
                    FileCopy(Application.StartupPath & "\Zakres\" & System.IO.Path.GetFileName(PliczekZakresu), _
                    Application.StartupPath & "\Zakres\" & System.IO.Path.GetFileNameWithoutExtension(PliczekZakresu) & ".dat")
                End If
            Next
            If System.IO.File.Exists(Application.StartupPath & "\Zakres\zakres.old") Then
                FileCopy(Application.StartupPath & "\Zakres\zakres.old", Application.StartupPath & "\Zakres\zakres.txt")
            End If
            ' spiszakresPam was stored by cmdZakres_Click when the range form was opened.
            spiszakres(0) = spiszakresPam
        End If

        If zmianaFormy Then kolform = kolFormPam

        frmAstrolog.Hide()
        Me.Close()

        horoskop = "menu"

        wczytajMenu(1)
        frmMenuShow()
        frmAstrolog.Show()
    End Sub 'cmdAnuluj

    Private Sub optSyderyczny_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSyderyczny.CheckedChanged
        ' The prompt appears only while the form is visible, once the option has become checked,
        ' and outside "nasze" mode.
        If Me.Visible And Me.optSyderyczny.Checked And wyraz <> "nasze" Then
            Dim odp As Integer
            odp = MsgBox("Zodiak syderyczny (gwiazdowy) stosowany w astrologii wedyjskiej i zachodniej syderycznej różni się od zodiaku tropikalnego (zwrotnikowego), w którym punkt równonocy wiosennej przesuwa się precesyjnie na tle gwiazd i jest punktem 0° Barana." & vbCrLf & _
                        "W zodiaku syderycznym punkt 0° Barana nie zmienia położenia względem gwiazd i np. w ayanamsie Lahiri punkt 0° Wagi wyznacza gwiazda Spica." & vbCrLf & _
                        "W zależności od przyjętej ayanamsy zrównanie obu zodiaków przypada na różne lata, w ayanamsie Lahiri przypada na przełom lat 285 / 286." & vbCrLf & _
                        "Czy na pewno chcesz wybrać zodiak syderyczny ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Wybór systemu zodiakalnego")
            If odp = vbYes Then
                optSyderyczny.Checked = True
                ' The stored ayan letter picks the combo text, and any other letter falls back to
                ' Lahiri; these texts are the ones cmdAkceptuj maps to slot 23.
                If ayan = "L" Then
                    cboAyanamsa.Text = "Lahiri"
                ElseIf ayan = "K" Then
                    cboAyanamsa.Text = "Krishnamurti"
                ElseIf ayan = "R" Then
                    cboAyanamsa.Text = "B.V.Raman"
                ElseIf ayan = "F" Then
                    cboAyanamsa.Text = "Fagan-Bradley"
                ElseIf ayan = "G" Then
                    cboAyanamsa.Text = "Galaktyczny Równik 5° Sag"
                Else
                    cboAyanamsa.Text = "Lahiri"
                End If
                cboAyanamsa.Enabled = True
            Else
                ' Declining switches back to tropical and locks the ayanamsa combo.
                optTropikalny.Checked = True
                cboAyanamsa.Enabled = False
            End If
        End If
    End Sub


    Private Sub optJałowyNie_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJalowyNie.CheckedChanged
        ' Acts only when optJalowyNie turns on; the combo's enabled state then follows
        ' optJalowyTak, and nothing here enables it again.
        If Me.optJalowyNie.Checked Then Me.cboJalowy.Enabled = Me.optJalowyTak.Checked
    End Sub 'optJałowyNie_CheckedChanged


    Private Sub cboJalowy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboJalowy.SelectedIndexChanged
    End Sub

    Private Sub optSredni_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSredni.CheckedChanged
        ' Gated by blokuj, whereas optPrawdziwy below is gated by Me.Visible.
        If blokuj = False Then
            If Me.optSredni.Checked Then
                MsgBox("W czasie miejscowym słonecznym średnim 1 stopień długości geograficznej przelicza się na 4 minuty czasu, czas ten nie uwzględnia niejednostajności orbitalnego ruchu Ziemi wokół Słońca, w związku z czym słońce o godz 12:00 nie góruje zawsze dokładnie nad danym południkiem miejscowym, a nawet kilkunaście minut wcześniej lub później, w zależności od pory roku." & vbCrLf & "Czas ten zaczął być stosowany wraz z wynalezieniem zegarów mechanicznych.", MsgBoxStyle.Information, "Wybór czasu słonecznego miejscowego")
            End If
        End If
    End Sub 'optSredni


    Private Sub optPrawdziwy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPrawdziwy.CheckedChanged
        If Me.Visible Then
            If Me.optPrawdziwy.Checked Then
                MsgBox("W czasie miejscowym słonecznym prawdziwym słońce góruje nad danym południkiem miejscowym punktualnie o godzinie 12:00. Czas ten wskazywały zegary słoneczne i sygnalizowały w południe obserwatoria astronomiczne" & vbCrLf & "Czas ten był stosowany do momentu wynalezienia zegarów mechanicznych", MsgBoxStyle.Information, "Wybór czasu słonecznego miejscowego")
            End If
        End If
    End Sub 'optPrawdziwy

    Private Sub optDefiniowane_CheckedChanged_(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDefiniowane.CheckedChanged
        ' iDruk(0) is used as the slot remembering the interpretation type before the switch.
        ' CheckedChanged also fires when this option becomes unchecked, which changes nothing.
        If Not optDefiniowane.Checked Then Exit Sub
        iDruk(0) = iDruk(9) 'zapamiętanie interpretacji sprzed zmiany
        iDruk(9) = 3
        WczytajWladztwo()
        ' Unlike the other sub-dialog buttons, no other form is shown here and the caption is set
        ' on this form rather than on frmAstrolog.
        Me.Hide()
        frmAstrolog.Hide()

        tytuł = "W Ł A D Z T W O   P L A N E T A R N E   D E F I N I O W A N E   P R Z E Z   U Ż Y T K O W N I K A"

        Me.Text = "ASTROLOG 4.2 DEMO     " & tytuł

    End Sub


    Private Sub optPodwojne_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPodwojne.CheckedChanged

    End Sub

    Private Sub optTradycyjne_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTradycyjne.CheckedChanged

    End Sub

    Private Sub optPojedyncze_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPojedyncze.CheckedChanged

    End Sub

    Private Sub cmdObiekty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdObiekty.Click
        ' The flag makes cmdAnuluj_Click restore figa, wyswietl and WybranaPlaneta.
        zmianaObiektów = True
        frmAstrolog.Hide()
        Me.Hide()
        tytuł = "U S T A W I E N I A   -   W Y Ś W I E T L A N E   O B I E K T Y   R A D I X"
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO      " & tytuł
        frmObiekty.Show()
        frmAstrolog.Show()

    End Sub

    Private Sub cmdZakres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZakres.Click

        ' The flag makes cancel copy the .old range files back over the current ones.
        zmianaZakresu = True
        frmAstrolog.Hide()
        Me.Hide()
        frmZakres.Show()
        spiszakresPam = spiszakres(0)
        tytuł = "U S T A W I E N I A   -   Z A K R E S   A S P E K T Ó W"
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO     " & tytuł
        frmAstrolog.Show()
    End Sub

    Private Sub cmdKolorFormularza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFormularz.Click
        ' The flag makes cancel reset kolform to kolFormPam.
        zmianaFormy = True
        frmAstrolog.Hide()
        Me.Hide()
        tytuł = "KOLORYSTYKA FORMULARZY - WYBÓR WZORCA 1(2) LUB ZMIANA TŁA I TEKSTU WZORCA WŁASNEGO"
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO     " & tytuł
        frmFormularz.Show()
        frmAstrolog.Show()
    End Sub

    Private Sub cmdEkran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEkran.Click

        ' The flag makes cancel restore tlo, kolZyw, kolAsp, asma and ter.
        zmianaKoloru = True
        frmAstrolog.Hide()
        Me.Hide()
        ' tlo is shown one-based, so tlo 0 appears as 1.
        tytuł = "W Y B Ó R   K O L O R U   E K R A N U   -   A K T U A L N E   T Ł O   " & (tlo + 1).ToString
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO     " & tytuł
        frmBarwy.Show()
        frmAstrolog.Show()
    End Sub

    Private Sub optDevisional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDevisional.CheckedChanged
        ' The same two steps run whether the option turns on or off.
        cboDashas.Enabled = False
        zmianaWed = True

    End Sub

    Private Sub optDasha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDasha.CheckedChanged
        cboDashas.Enabled = False
        zmianaWed = True

    End Sub

    Private Sub frmUstawienia_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim kontrole() As System.Windows.Forms.Control
        Dim i As Short
        ' The order of this array must match the indices of kartaL, kartaT, kartaW, kartaH and
        ' kartaF, which hold each control's design layout.
        kontrole = New System.Windows.Forms.Control() {lblHoroskop, panHoroskop, lblObliczenia, panObliczenia, lblFormularze, panForma, fraWładztwo, fraInterpretacje, fraDruk, cmdAnuluj, cmdAkceptuj}
        forma = "Ustawienia"
        Me.Left = 0
        Me.Top = 0
        ' The form fills the main form minus a 10 by 33 margin.
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        If lupka Then
            ' Scales are relative to a 990 by 687 design size, and skalaF takes the smaller one.
            ' For example, 1485 by 687 gives skalaX 1.5, skalaY 1 and skalaF 1. Without lupka both
            ' scales are 1 and skalaF is left as it was.
            skalaX = Me.Width / 990
            skalaY = Me.Height / 687
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1
            skalaY = 1
        End If
        If blokuj And lupka Then
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajUstawLocal()
        End If
        ' True when lupka differs from skalaFormy, the lupka value at the last completed layout.
        zmianaRozmiaru = skalaFormy <> lupka

        ' This exit leaves skalaFormy unchanged, so the next Resize still sees a pending change.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
            Exit Sub
        End If
        If skalaX = 0 Or skalaY = 0 Then Exit Sub
        ' Nothing to do when the zoom mode matches the last completed layout.
        If skalaFormy = lupka And zmianaRozmiaru = False Then
            Exit Sub
        End If
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
        End If
        If Not blokuj Then
            ' Each control is rebuilt from its design values, so repeated resizes never compound;
            ' fonts scale by skalaY alone. The loop is skipped while blokuj is set.
            For i = 0 To 10
                kontrole(i).Left = kartaL(i) * skalaX
                kontrole(i).Top = kartaT(i) * skalaY
                kontrole(i).Width = kartaW(i) * skalaX
                kontrole(i).Height = kartaH(i) * skalaY
                kontrole(i).Font = New Font(kontrole(i).Font.Name, kartaF(i) * skalaY, kontrole(i).Font.Style, kontrole(i).Font.Unit)
            Next i
        End If

        ' And binds tighter than Or, so the scale test reads as both scales exactly 1, or both
        ' above 1.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then
            Me.BackgroundImage = My.Resources.niebo5
        End If
        ' Only in those two scale cases is the layout recorded as done. A mixed scale, with one
        ' axis below 1, leaves skalaFormy unchanged, so the next Resize lays out again.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
    End Sub

End Class
