' Records the starting geometry of the settings form's controls. A private routine first gathers
' the controls into named groups. It then copies each control's Left, Top, Width, Height and font
' size into the parallel arrays kartaL, kartaT, kartaW, kartaH and kartaF. Each group owns a
' contiguous run of slots placed right after the previous group, so one index identifies the same
' control in all five arrays. The copy happens only while the form-level flag blokuj is True, and
' the routine sets it to False afterwards, so repeated calls keep the first snapshot.
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These three controls are declared WithEvents so Handles clauses can bind to them. The
    ''' snapshot below files them at slot 79 (cboInterpretTra), 75 (cboDashas) and 87
    ''' (cmdOpcjeMenu).
    ''' </summary>
    Public WithEvents cboInterpretTra As System.Windows.Forms.ComboBox
    Public WithEvents cboDashas As System.Windows.Forms.ComboBox
    Public WithEvents cmdOpcjeMenu As System.Windows.Forms.Button

#Region "Usuniete"
    ''' <summary>
    ''' Fills slots 0 to 106 of the five geometry arrays, 107 controls in all. Every control listed
    ''' below must already exist: one that is Nothing makes its first property read throw a
    ''' NullReferenceException, leaving the arrays partly filled.
    ''' </summary>
    Private Sub wczytajUstawLocal()

        ' VB array bounds are upper indexes, not counts, so ctlKarty(10) holds 11 controls (0 to
        ' 10). Each group's size is its bound plus one, and that size is the number the next
        ' group's offset adds.
        Dim ctlKarty(10) As Control
        Dim ctlHoroskop(17) As Control
        Dim ctlDomy(8) As Control
        Dim ctlMysz(2) As Control
        Dim ctlStylWed(1) As Control
        Dim ctlStopnie(3) As Control
        Dim ctlObliczenia(9) As Control
        Dim ctlZodiak(2) As Control
        Dim ctlWezel(1) As Control
        Dim ctlTermy(1) As Control
        Dim ctlCzasObliczen(2) As Control
        Dim ctlCzasMiejscowy(1) As Control
        Dim ctlBiegJalowy(2) As Control
        Dim ctlWedyjskie(3) As Control
        Dim ctlInterpretacje(3) As Control
        Dim ctlForma(7) As Control
        Dim ctlFormularze(6) As Control
        Dim ctlOrientacja(1) As Control
        Dim ctlAnimacja(1) As Control
        Dim ctlSkala(1) As Control
        Dim ctlPixele(2) As Control
        Dim ctlDruk(2) As Control

        ' A Short counter is ample here, since the highest slot written is 106.
        Dim i As Short

        ' Guard flag: the snapshot is taken once. After the assignment at the end, later calls
        ' skip straight to End Sub until blokuj is True again.
        If blokuj Then

            ' The order of assignment within each group fixes each control's slot; for example,
            ' cmdAkceptuj at ctlKarty(10) lands in slot 10 of every geometry array.
            ctlKarty(0) = lblHoroskop
            ctlKarty(1) = panHoroskop
            ctlKarty(2) = lblObliczenia
            ctlKarty(3) = panObliczenia
            ctlKarty(4) = lblFormularze
            ctlKarty(5) = panForma
            ctlKarty(6) = fraWładztwo
            ctlKarty(7) = fraInterpretacje
            ctlKarty(8) = fraDruk
            ctlKarty(9) = cmdAnuluj
            ctlKarty(10) = cmdAkceptuj


            ' ctlHoroskop holds 18 entries, so it occupies slots 11 to 28, with fraDomy at slot 11
            ' and fraStylWed at slot 28.
            ctlHoroskop(0) = fraDomy
            ctlHoroskop(1) = lblKolorystyka
            ctlHoroskop(2) = picWybór
            ctlHoroskop(3) = lblWybór
            ctlHoroskop(4) = cmdEkran
            ctlHoroskop(5) = picAspekty
            ctlHoroskop(6) = chkAspektyDomy
            ctlHoroskop(7) = chkDomyTran
            ctlHoroskop(8) = chkLinieAsp
            ctlHoroskop(9) = chkWycinanie
            ctlHoroskop(10) = lblObiekty
            ctlHoroskop(11) = picObiekty
            ctlHoroskop(12) = cmdObiekty
            ctlHoroskop(13) = lblZakres
            ctlHoroskop(14) = picZakres
            ctlHoroskop(15) = cmdZakres
            ctlHoroskop(16) = fraStopnie
            ctlHoroskop(17) = fraStylWed

            ' The nine entries of ctlDomy take slots 29 to 37, immediately after the last
            ' ctlHoroskop slot.
            ctlDomy(0) = optPlacidus
            ctlDomy(1) = optKoch
            ctlDomy(2) = optAlcabitius
            ctlDomy(3) = optRegiomontanus
            ctlDomy(4) = optPorfiriusz
            ctlDomy(5) = optCampanus
            ctlDomy(6) = optTopocentryczne
            ctlDomy(7) = optOdAsc
            ctlDomy(8) = optOdMC

            ' The next groups follow the same packing: ctlMysz takes slots 38 to 40, ctlStylWed 41
            ' to 42 and ctlStopnie 43 to 46.
            ctlMysz(0) = optMyszLeon
            ctlMysz(1) = optMyszSabian
            ctlMysz(2) = optMyszNie

            ctlStylWed(0) = optN
            ctlStylWed(1) = optS

            ctlStopnie(0) = optPojedyncze
            ctlStopnie(1) = optPodwojne
            ctlStopnie(2) = optTradycyjne
            ctlStopnie(3) = optDefiniowane

            ' ctlObliczenia holds 10 controls at slots 47 to 56. Frames listed here, such as
            ' fraZodiak, get their own slot, and the controls grouped under them are captured
            ' again in the groups that follow.
            ctlObliczenia(0) = fraZodiak
            ctlObliczenia(1) = fraWezel
            ctlObliczenia(2) = fraTermy
            ctlObliczenia(3) = fraCzasObliczen
            ctlObliczenia(4) = fraCzasMiejscowy
            ctlObliczenia(5) = chkGodzinaPlanetarna
            ctlObliczenia(6) = chkSygnif
            ctlObliczenia(7) = chkOOB
            ctlObliczenia(8) = fraBiegJalowy
            ctlObliczenia(9) = fraObliczeniaWedyjskie

            ' These small groups are packed back to back: ctlZodiak 57-59, ctlWezel 60-61,
            ' ctlTermy 62-63, ctlCzasObliczen 64-66, ctlCzasMiejscowy 67-68, ctlBiegJalowy 69-71
            ' and ctlWedyjskie 72-75. The combo boxes cboAyanamsa, cboJalowy and cboDashas share
            ' groups with option buttons and count toward the group sizes.
            ctlZodiak(0) = optTropikalny
            ctlZodiak(1) = optSyderyczny
            ctlZodiak(2) = cboAyanamsa
            ctlWezel(0) = optWezełSredni
            ctlWezel(1) = optWezełPrawdziwy
            ctlTermy(0) = optEgipskie
            ctlTermy(1) = optPtolemejskie
            ctlCzasObliczen(0) = optRzeczywisty
            ctlCzasObliczen(1) = optEfemeryd
            ctlCzasObliczen(2) = chkSekundy
            ctlCzasMiejscowy(0) = optSredni
            ctlCzasMiejscowy(1) = optPrawdziwy
            ctlBiegJalowy(0) = optJalowyNie
            ctlBiegJalowy(1) = optJalowyTak
            ctlBiegJalowy(2) = cboJalowy
            ctlWedyjskie(0) = optDevisional
            ctlWedyjskie(1) = optDasha
            ctlWedyjskie(2) = optDashas
            ctlWedyjskie(3) = cboDashas
            ' ctlInterpretacje takes slots 76 to 79, so cboInterpretTra ends up in slot 79.
            ctlInterpretacje(0) = lblSortRad
            ctlInterpretacje(1) = cboInterpretRad
            ctlInterpretacje(2) = lblSortOkres
            ctlInterpretacje(3) = cboInterpretTra

            ' ctlForma holds eight controls at slots 80 to 87.
            ctlForma(0) = fraKolorystyka
            ctlForma(1) = fraOrientacja
            ctlForma(2) = chkCentruj
            ctlForma(3) = chkStylXP
            ctlForma(4) = fraAnimacja
            ctlForma(5) = fraSkala
            ctlForma(6) = fraPixele
            ctlForma(7) = cmdOpcjeMenu

            ' ctlFormularze takes slots 88 to 94. It is followed by ctlOrientacja 95-96,
            ' ctlAnimacja 97-98, ctlSkala 99-100, ctlPixele 101-103 and ctlDruk 104-106, the last
            ' slot filled.
            ctlFormularze(0) = lblWzorzec
            ctlFormularze(1) = txtPamiec
            ctlFormularze(2) = txtDane
            ctlFormularze(3) = txtMiasta
            ctlFormularze(4) = txtCzas
            ctlFormularze(5) = lblWzór
            ctlFormularze(6) = cmdFormularz

            ctlOrientacja(0) = optPion
            ctlOrientacja(1) = optPoziom

            ctlAnimacja(0) = optAnimacjaTak
            ctlAnimacja(1) = optAnimacjaNie

            ctlSkala(0) = lblSkala
            ctlSkala(1) = lblZalecana

            ctlPixele(0) = lblRozdzielczosc
            ctlPixele(1) = lblSkalaTekstu
            ctlPixele(2) = lblwSkali

            ctlDruk(0) = optDrukKolor
            ctlDruk(1) = optDrukMono
            ctlDruk(2) = chkPDF

            ' This first loop uses the literal bound 10 instead of UBound(ctlKarty). If ctlKarty
            ' is resized, this bound and the offset 11 used by the next loop must change together.
            For i = 0 To 10
                kartaL(i) = ctlKarty(i).Left
                kartaT(i) = ctlKarty(i).Top
                kartaW(i) = ctlKarty(i).Width
                kartaH(i) = ctlKarty(i).Height
                ' Font.Size is read through each control's Font property, which returns the
                ' parent's font when the control has none of its own.
                kartaF(i) = ctlKarty(i).Font.Size
            Next i

            ' Each later loop writes slot i + offset, where offset is the running total of all
            ' earlier group sizes. Here the offset 11 is the size of ctlKarty.
            For i = 0 To UBound(ctlHoroskop)
                kartaL(i + 11) = ctlHoroskop(i).Left
                kartaT(i + 11) = ctlHoroskop(i).Top
                kartaW(i + 11) = ctlHoroskop(i).Width
                kartaH(i + 11) = ctlHoroskop(i).Height
                kartaF(i + 11) = ctlHoroskop(i).Font.Size
            Next i

            ' Offset 29 = 11 + 18, the sizes of ctlKarty and ctlHoroskop together.
            For i = 0 To UBound(ctlDomy)
                kartaL(i + 29) = ctlDomy(i).Left
                kartaT(i + 29) = ctlDomy(i).Top
                kartaW(i + 29) = ctlDomy(i).Width
                kartaH(i + 29) = ctlDomy(i).Height
                kartaF(i + 29) = ctlDomy(i).Font.Size
            Next i

            ' From here each offset is written as 29 plus the sizes of the groups in between, one
            ' added term per group. For ctlMysz, 29 + 9 = 38.
            For i = 0 To UBound(ctlMysz)
                kartaL(i + 29 + 9) = ctlMysz(i).Left
                kartaT(i + 29 + 9) = ctlMysz(i).Top
                kartaW(i + 29 + 9) = ctlMysz(i).Width
                kartaH(i + 29 + 9) = ctlMysz(i).Height
                kartaF(i + 29 + 9) = ctlMysz(i).Font.Size
            Next i

            ' Worked example: optS is ctlStylWed(1), so it lands in slot 1 + 29 + 9 + 3 = 42.
            For i = 0 To UBound(ctlStylWed)
                kartaL(i + 29 + 9 + 3) = ctlStylWed(i).Left
                kartaT(i + 29 + 9 + 3) = ctlStylWed(i).Top
                kartaW(i + 29 + 9 + 3) = ctlStylWed(i).Width
                kartaH(i + 29 + 9 + 3) = ctlStylWed(i).Height
                kartaF(i + 29 + 9 + 3) = ctlStylWed(i).Font.Size
            Next i

            For i = 0 To UBound(ctlStopnie)
                kartaL(i + 29 + 9 + 3 + 2) = ctlStopnie(i).Left
                kartaT(i + 29 + 9 + 3 + 2) = ctlStopnie(i).Top
                kartaW(i + 29 + 9 + 3 + 2) = ctlStopnie(i).Width
                kartaH(i + 29 + 9 + 3 + 2) = ctlStopnie(i).Height
                kartaF(i + 29 + 9 + 3 + 2) = ctlStopnie(i).Font.Size
            Next i

            ' Offset 47 = 43 + 4, the four ctlStopnie option buttons.
            For i = 0 To UBound(ctlObliczenia)
                kartaL(i + 29 + 9 + 3 + 2 + 4) = ctlObliczenia(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4) = ctlObliczenia(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4) = ctlObliczenia(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4) = ctlObliczenia(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4) = ctlObliczenia(i).Font.Size
            Next i

            For i = 0 To UBound(ctlZodiak)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10) = ctlZodiak(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10) = ctlZodiak(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10) = ctlZodiak(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10) = ctlZodiak(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10) = ctlZodiak(i).Font.Size
            Next i


            ' Offset 60 = 57 + 3, the three ctlZodiak entries (two option buttons and
            ' cboAyanamsa).
            For i = 0 To UBound(ctlWezel)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3) = ctlWezel(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3) = ctlWezel(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3) = ctlWezel(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3) = ctlWezel(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3) = ctlWezel(i).Font.Size
            Next i

            For i = 0 To UBound(ctlTermy)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2) = ctlTermy(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2) = ctlTermy(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2) = ctlTermy(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2) = ctlTermy(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2) = ctlTermy(i).Font.Size
            Next i

            ' Offset 64 = 62 + 2 for ctlTermy, so chkSekundy, ctlCzasObliczen(2), is slot 66.
            For i = 0 To UBound(ctlCzasObliczen)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2) = ctlCzasObliczen(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2) = ctlCzasObliczen(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2) = ctlCzasObliczen(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2) = ctlCzasObliczen(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2) = ctlCzasObliczen(i).Font.Size
            Next i

            For i = 0 To UBound(ctlCzasMiejscowy)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3) = ctlCzasMiejscowy(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3) = ctlCzasMiejscowy(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3) = ctlCzasMiejscowy(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3) = ctlCzasMiejscowy(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3) = ctlCzasMiejscowy(i).Font.Size
            Next i

            For i = 0 To UBound(ctlBiegJalowy)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2) = ctlBiegJalowy(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2) = ctlBiegJalowy(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2) = ctlBiegJalowy(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2) = ctlBiegJalowy(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2) = ctlBiegJalowy(i).Font.Size
            Next i

            For i = 0 To UBound(ctlWedyjskie)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3) = ctlWedyjskie(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3) = ctlWedyjskie(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3) = ctlWedyjskie(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3) = ctlWedyjskie(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3) = ctlWedyjskie(i).Font.Size
            Next i

            ' Offset 76. Adding a control to any earlier group requires adding 1 to this and every
            ' following offset; otherwise slots overlap and an earlier control's values are
            ' overwritten.
            For i = 0 To UBound(ctlInterpretacje)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4) = ctlInterpretacje(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4) = ctlInterpretacje(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4) = ctlInterpretacje(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4) = ctlInterpretacje(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4) = ctlInterpretacje(i).Font.Size
            Next i

            For i = 0 To UBound(ctlForma)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4) = ctlForma(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4) = ctlForma(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4) = ctlForma(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4) = ctlForma(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4) = ctlForma(i).Font.Size
            Next i

            ' Offset 88 = 80 + 8 for ctlForma, so cmdFormularz, ctlFormularze(6), is slot 94.
            For i = 0 To UBound(ctlFormularze)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8) = ctlFormularze(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8) = ctlFormularze(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8) = ctlFormularze(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8) = ctlFormularze(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8) = ctlFormularze(i).Font.Size
            Next i

            For i = 0 To UBound(ctlOrientacja)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7) = ctlOrientacja(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7) = ctlOrientacja(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7) = ctlOrientacja(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7) = ctlOrientacja(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7) = ctlOrientacja(i).Font.Size
            Next i

            For i = 0 To UBound(ctlAnimacja)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2) = ctlAnimacja(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2) = ctlAnimacja(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2) = ctlAnimacja(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2) = ctlAnimacja(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2) = ctlAnimacja(i).Font.Size
            Next i

            For i = 0 To UBound(ctlSkala)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2) = ctlSkala(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2) = ctlSkala(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2) = ctlSkala(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2) = ctlSkala(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2) = ctlSkala(i).Font.Size
            Next i

            For i = 0 To UBound(ctlPixele)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2) = ctlPixele(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2) = ctlPixele(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2) = ctlPixele(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2) = ctlPixele(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2) = ctlPixele(i).Font.Size
            Next i

            ' Offset 104 = 101 + 3 for ctlPixele. With ctlDruk's three entries the highest index
            ' written is 106, so each geometry array needs an upper bound of at least 106 or this
            ' loop throws an IndexOutOfRangeException.
            For i = 0 To UBound(ctlDruk)
                kartaL(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2 + 3) = ctlDruk(i).Left
                kartaT(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2 + 3) = ctlDruk(i).Top
                kartaW(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2 + 3) = ctlDruk(i).Width
                kartaH(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2 + 3) = ctlDruk(i).Height
                kartaF(i + 29 + 9 + 3 + 2 + 4 + 10 + 3 + 2 + 2 + 3 + 2 + 3 + 4 + 4 + 8 + 7 + 2 + 2 + 2 + 3) = ctlDruk(i).Font.Size
            Next i

            ' Cleared only after every loop completes, so an exception part-way through leaves
            ' blokuj True and the next call redoes the whole snapshot.
            blokuj = False
        End If

    End Sub
#End Region

End Class
