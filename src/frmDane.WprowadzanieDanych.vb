' Gathers a horoscope's input from the form, settles its time zone and passes the data to the
' calculation routines. sprawdzDate picks the zone from the year, the city's zone table or the
' stored town records, and asks the user when none applies. sprawdzZmianeStrefy then resets the
' date and time pickers when the zone differs from the last one applied. wprowadz copies the form
' fields into shared variables and runs the calculations; wprowadzA wraps it and stores the result
' in memory slot A. The methods share module-level state (sc, tetka, zmiana, lm, y/m/d/g/f)
' instead of parameters, so sprawdzDate's rounding uses the lm that wprowadz computes.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Sets sc, tetka and txtStrefa for the current place and year; the branches are tried in order
    ''' and at most one of them runs.
    ''' </summary>
    Private Sub sprawdzDate()
        Dim i As Short
        ' This early exit also skips the nom reset at the end of the method.
        If zmiana = "k" Then
            Exit Sub
        End If
        ' All nine place fields must be filled and nieradix must not be "Projekt"; otherwise no
        ' zone is changed.
        If Not nieradix = "Projekt" And Not txtMiasto.Text = "" And Not txtPanstwo.Text = "" And Not txtDlugStopien.Text = "" And Not txtDlugMinuty.Text = "" And Not txtWE.Text = "" And Not txtSzerStopien.Text = "" And Not txtSzerMinuty.Text = "" And Not txtNS.Text = "" Then
            ' Uses the city's own zone table entry when it is positive: tetkaPol for Polish places
            ' (mpol = "p"), otherwise tetkaZag, and column 2 is compared with the year.
            If yp >= 1884 And Not tetka = "s" And Not tetka = "n" And Not gmtek And Val(tetkamiast) > 0 Then
                If mpol = "p" Then
                    ys = tetkaPol(tetkamiast, 2)
                Else
                    ys = tetkaZag(tetkamiast, 2)
                End If
                If yp >= ys Then
                    tetka = tetkamiast
                    ' SprawdzStrefe(1) fills sc; an empty result leaves the zone box and strefazap
                    ' as they were.
                    SprawdzStrefe(1)
                    If sc <> vbNullString Then
                        strefazap = sc
                        txtStrefa.Text = sc
                    End If
                ElseIf Val(tetkamiast) > 0 And yp < ys Then
                    ' A year before the table's threshold falls back to the "m" zone, and zmiana
                    ' becomes "n".
                    sc = "m"
                    tetka = "m"
                    zmiana = "n"
                ElseIf Not tetka = "n" And Not tetka = "t" Then
                    result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu GMT ?", vbQuestion + vbYesNo, "Określanie strefy czasowej")
                    If result = vbYes Then
                        ' Rounds the longitude to the nearest 15° meridian; Int floors, so lm = 21
                        ' gives Int(1.9) = 1 and lm = -74 gives Int(-4.43) = -5.
                        sc = Int(lm / 15 + 1 / 2).ToString
                        sct15 = sc
                        tetka = "t"
                        zmiana = "0"
                    Else
                        ' Answering No keeps "0" and sets tetka to "n", which the conditions above
                        ' then exclude, so the question is not asked again.
                        sc = "0"
                        tetka = "n"
                    End If
                End If
                txtStrefa.Text = sc
            ElseIf yp >= 1884 And (tetka = "s" Or (sc = scdek Or tetkamiast = "s") And Not tetka = "n") And mpol = "z" Then
                ' In the town lists the current record is used directly; other lists look the town
                ' up below.
                If spis2 = "town" Or spis2 = "towns" Then
                    ' Button 1 appears only when a second zone exists, so a town with a single
                    ' zone shows no buttons.
                    cmdStrefyTowns1.Visible = Not Trim(citys1(CurrentRecord)) = "" And Not Trim(citys2(CurrentRecord)) = ""
                    cmdStrefyTowns2.Visible = Not Trim(citys2(CurrentRecord)) = ""
                    cmdStrefyTowns3.Visible = Not Trim(citys3(CurrentRecord)) = ""
                    cmdStrefyTowns4.Visible = Not Trim(citys4(CurrentRecord)) = ""
                    cmdStrefyTowns5.Visible = Not Trim(citys5(CurrentRecord)) = ""
                    ' Captions are set only along an unbroken run of visible buttons, matching the
                    ' way the zones fill columns 1 to 5 in order.
                    If cmdStrefyTowns1.Visible Then
                        cmdStrefyTowns1.Text = Trim(citys1(CurrentRecord))
                        If cmdStrefyTowns2.Visible Then
                            cmdStrefyTowns2.Text = Trim(citys2(CurrentRecord))
                            If cmdStrefyTowns3.Visible Then
                                cmdStrefyTowns3.Text = Trim(citys3(CurrentRecord))
                                If cmdStrefyTowns4.Visible Then
                                    cmdStrefyTowns4.Text = Trim(citys4(CurrentRecord))
                                    If cmdStrefyTowns5.Visible Then
                                        cmdStrefyTowns5.Text = Trim(citys5(CurrentRecord))
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' With one zone it is applied at once; with several the box is cleared and
                    ' blokMsgBox records that the user was told to choose.
                    If Not cmdStrefyTowns2.Visible Then
                        txtStrefa.Text = Trim(citys1(CurrentRecord))
                    Else
                        txtStrefa.Text = vbNullString
                        MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", vbExclamation, "Wprowadzanie strefy czasowej")
                        blokMsgBox = True
                    End If
                Else
                    ' Linear search that needs an exact match on all eight name and coordinate
                    ' fields.
                    For i = 1 To LastTowns
                        If Trim(city(i)) = txtMiasto.Text And Trim(cityp(i)) = txtPanstwo.Text And citysd(i) = txtDlugStopien.Value And citymd(i) = txtDlugMinuty.Value And citydg(i) = txtWE.Text And cityss(i) = txtSzerStopien.Value And cityms(i) = txtSzerMinuty.Value And citysg(i) = txtNS.Text Then
                            cmdStrefyTowns1.Visible = Not Trim(citys1(i)) = "" And Not Trim(citys2(i)) = ""
                            cmdStrefyTowns2.Visible = Not Trim(citys2(i)) = ""
                            cmdStrefyTowns3.Visible = Not Trim(citys3(i)) = ""
                            cmdStrefyTowns4.Visible = Not Trim(citys4(i)) = ""
                            cmdStrefyTowns5.Visible = Not Trim(citys5(i)) = ""
                            If cmdStrefyTowns1.Visible Then
                                cmdStrefyTowns1.Text = Trim(citys1(i))
                                If cmdStrefyTowns2.Visible Then
                                    cmdStrefyTowns2.Text = Trim(citys2(i))
                                    If cmdStrefyTowns3.Visible Then
                                        cmdStrefyTowns3.Text = Trim(citys3(i))
                                        If cmdStrefyTowns4.Visible Then
                                            cmdStrefyTowns4.Text = Trim(citys4(i))
                                            If cmdStrefyTowns5.Visible Then
                                                cmdStrefyTowns5.Text = Trim(citys5(i))
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            If Not cmdStrefyTowns2.Visible Then
                                txtStrefa.Text = Trim(citys1(i))
                            Else
                                txtStrefa.Text = vbNullString
                                MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", vbExclamation, "Wprowadzanie strefy czasowej")
                                blokMsgBox = True
                            End If
                            Exit For
                        End If
                    Next
                    ' i reaches LastTowns + 1 only when no town matched, which includes an empty
                    ' list where LastTowns is 0.
                    If i = LastTowns + 1 Then
                        result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu miejscowego ?", vbQuestion + vbYesNo, "Określanie strefy czasowej")
                        If result = vbYes Then
                            sc = Int(lm / 15 + 1 / 2).ToString
                            sct15 = sc
                            tetka = "t"
                            zmiana = "0"
                        Else
                            ' Here No selects the "m" zone instead of the GMT "0" used by the
                            ' other prompts.
                            sc = "m"
                            tetka = "m"
                        End If
                        txtStrefa.Text = sc
                    End If
                End If
            ElseIf yp >= 1884 And Not tetka = "t" And Not tetka = "s" And Not tetka = "n" And Not gmtek And tetkamiast = "0" Then
                result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu GMT ?", vbQuestion + vbYesNo, "Określanie strefy czasowej")
                If result = vbYes Then
                    sc = Int(lm / 15 + 1 / 2).ToString
                    sct15 = sc
                    tetka = "t"
                    zmiana = "0"
                Else
                    sc = "0"
                    tetka = "n"
                End If
                txtStrefa.Text = sc
            ElseIf yp < 1884 Then
                chkGMT.Checked = False
                sc = "m"
                txtStrefa.Text = "m"
                tetka = "m"
            End If
        End If
        nom = 0
    End Sub
    ''' <summary>
    ''' Runs only when the zone differs from sctab; y, m, d, g and f must already hold valid values,
    ''' or New DateTime throws.
    ''' </summary>
    Private Sub sprawdzZmianeStrefy()
        If Not nieradix = "Projekt" And Not tetka = "s" And Not txtMiasto.Text = "" And Not txtPanstwo.Text = "" And Not txtDlugStopien.Text = "" And Not txtDlugMinuty.Text = "" And Not txtWE.Text = "" And Not txtSzerStopien.Text = "" And Not txtSzerMinuty.Text = "" And Not txtNS.Text = "" Then
            If sctab <> sc Then
                ' The date picker is reassigned only when its day differs from d.
                If d <> Data.Value.Day Then
                    Data.Value = New DateTime(y, m, d)
                End If
                Czas.Value = New DateTime(y, m, d, g, f, 0)
                ' Recording the applied zone makes later calls do nothing until sc changes again.
                sctab = sc
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only relabels the date field as Gregorian.
    ''' </summary>
    Private Sub werdatjul()
        lblData.Text = "data gregoriańska"
    End Sub
    ''' <summary>
    ''' Saves the original position, size and font size of 82 controls into the shared
    ''' kartaL/T/W/H/F arrays, once.
    ''' </summary>
    Private Sub wczytajDaneLocal()
        Dim karta1(21) As Control
        Dim karta2(18) As Control
        Dim karta3(30) As Control
        Dim karta4(7) As Control
        Dim karta5(1) As Control
        Dim i As Short

        karta1(0) = Me.txtPamiecA
        karta1(1) = Me.txtPamiecB
        karta1(2) = Me.txtPamiecC
        karta1(3) = Me.cboOsoby
        karta1(4) = Me.cboBiezacaPamiec
        karta1(5) = Me.fraDaneOsob
        karta1(6) = Me.fraDaneMiast
        karta1(7) = Me.cboMiasta
        karta1(8) = Me.cboTown
        karta1(9) = Me.cboTowns
        karta1(10) = Me.fraPamiec
        karta1(11) = Me.lblSpis
        karta1(12) = Me.cboSpisy
        karta1(13) = Me.cmdWykreslHoroskop
        karta1(14) = Me.cmdNowaOsoba
        karta1(15) = Me.cmdZapiszOsobe
        karta1(16) = Me.cmdUsunOsobe
        karta1(17) = Me.cmdNoweMiasto
        karta1(18) = Me.cmdZapiszMiasto
        karta1(19) = Me.cmdUsunMiasto
        karta1(20) = Me.cmdWyjscie
        karta1(21) = Me.fraMiasto

        karta2(0) = Me.lblKomentarz
        karta2(1) = Me.txtKomentarz
        karta2(2) = Me.lblImie
        karta2(3) = Me.chkZostaw
        karta2(4) = Me.txtImie
        karta2(5) = Me.lblNazwisko
        karta2(6) = Me.txtNazwisko
        karta2(7) = Me.lblPlec
        karta2(8) = Me.txtPlec
        karta2(9) = Me.lblDomy
        karta2(10) = Me.cboDomy
        karta2(11) = Me.lblData
        karta2(12) = Me.cmdCzasZegarowy
        karta2(13) = Me.Data
        karta2(14) = Me.lblDzienTyg
        karta2(15) = Me.DzienTygodnia
        karta2(16) = Me.lblCzas
        karta2(17) = Me.cmdCzasNieokreślony
        karta2(18) = Me.Czas

        karta3(0) = Me.lblMiasto
        karta3(1) = Me.txtMiasto
        karta3(2) = Me.lblPanstwo
        karta3(3) = Me.txtPanstwo
        karta3(4) = Me.lblDlugGeogr
        karta3(5) = Me.txtDlugStopien
        karta3(6) = Me.lblSepDlugStopien
        karta3(7) = Me.txtDlugMinuty
        karta3(8) = Me.lblSepDlugMinuty
        karta3(9) = Me.txtWE
        karta3(10) = Me.txtSzerStopien
        karta3(11) = Me.lblSepSzerStopien
        karta3(12) = Me.txtSzerMinuty
        karta3(13) = Me.lblSepSzerMinuty
        karta3(14) = Me.txtNS
        karta3(15) = Me.lblStrefa
        karta3(16) = Me.chkGMT
        karta3(17) = Me.txtStrefa
        karta3(18) = Me.txtCzasStrefowy
        karta3(19) = Me.lblStrefy
        karta3(20) = Me.cmdStrefyTowns0
        karta3(21) = Me.cmdStrefyTowns1
        karta3(22) = Me.cmdStrefyTowns2
        karta3(23) = Me.cmdStrefyTowns3
        karta3(24) = Me.cmdStrefyTowns4
        karta3(25) = Me.cmdStrefyTowns5
        karta3(26) = Me.txtStrefyTowns1
        karta3(27) = Me.txtStrefyTowns2
        karta3(28) = Me.txtStrefyTowns3
        karta3(29) = Me.txtStrefyTowns4
        karta3(30) = Me.txtStrefyTowns5

        karta4(0) = Me.lblPamiec
        karta4(1) = Me.optPamiecA
        karta4(2) = Me.optPamiecB
        karta4(3) = Me.optPamiecC
        karta4(4) = Me.cmdZamien12
        karta4(5) = Me.cmdZamien23
        karta4(6) = Me.cmdZamien31
        karta4(7) = Me.cmdWprowadzDane

        karta5(0) = Me.optPolskie
        karta5(1) = Me.optZagraniczne

        ' blokuj guards the capture so later calls, made after the layout may have changed, keep
        ' the first values.
        If blokuj Then
            For i = 0 To 21
                kartaL(i) = karta1(i).Left
                kartaT(i) = karta1(i).Top
                kartaW(i) = karta1(i).Width
                kartaH(i) = karta1(i).Height
                kartaF(i) = karta1(i).Font.Size
            Next
            For i = 0 To 18
                ' Each group is stored after the previous one: offsets 0, 22, 41, 72 and 80 are
                ' running totals of the group sizes, so karta3(5) goes to index 46.
                kartaL(i + 22) = karta2(i).Left
                kartaT(i + 22) = karta2(i).Top
                kartaW(i + 22) = karta2(i).Width
                kartaH(i + 22) = karta2(i).Height
                kartaF(i + 22) = karta2(i).Font.Size
            Next
            For i = 0 To 30
                kartaL(i + 41) = karta3(i).Left
                kartaT(i + 41) = karta3(i).Top
                kartaW(i + 41) = karta3(i).Width
                kartaH(i + 41) = karta3(i).Height
                kartaF(i + 41) = karta3(i).Font.Size
            Next
            For i = 0 To 7
                kartaL(i + 72) = karta4(i).Left
                kartaT(i + 72) = karta4(i).Top
                kartaW(i + 72) = karta4(i).Width
                kartaH(i + 72) = karta4(i).Height
                kartaF(i + 72) = karta4(i).Font.Size
            Next
            For i = 0 To 1
                kartaL(i + 80) = karta5(i).Left
                kartaT(i + 80) = karta5(i).Top
                kartaW(i + 80) = karta5(i).Width
                kartaH(i + 80) = karta5(i).Height
                kartaF(i + 80) = karta5(i).Font.Size
            Next
            blokuj = False
        End If
    End Sub
    ''' <summary>
    ''' Loads the form into shared variables, then runs the chart calculations in order:
    ''' wspolrzgeogr, datybiez, czasgw, domy, pozycje and, for transits, aspekty.
    ''' </summary>
    Public Sub wprowadz()
        Dim lwahb, osobahb As String
        ' lw and bw are saved here and restored at the end, so the temporary values used during
        ' the calculation do not last beyond this call.
        lwahb = lw
        osobahb = bw
        bw = "*"
        wyraz = ""
        Dim i, km As Short
        ' Keeps only the first word of the trimmed first name; with no space the whole name is
        ' kept, and an empty name gives "".
        For i = 1 To Len(Trim(txtImie.Text))
            wyraz1 = Mid(Trim(txtImie.Text), i, 1)
            If wyraz1 = " " Then
                Exit For
            Else
                wyraz = wyraz & wyraz1
            End If
        Next i
        wyraz1 = wyraz
        wyraz = ""
        For km = 1 To Len(Trim(txtNazwisko.Text))
            wyraz2 = Mid(Trim(txtNazwisko.Text), km, 1)
            If wyraz2 = " " Then
                Exit For
            Else
                wyraz = wyraz & wyraz2
            End If
        Next km
        wyraz2 = wyraz
        imienazw = wyraz1 & " " & wyraz2
        nazwimie = wyraz2 & " " & wyraz1
        imie = wyraz1
        nazwis = wyraz2
        d = Data.Value.Day
        m = Data.Value.Month
        y = Data.Value.Year
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        skd = Czas.Value.Second
        sc = Trim(txtStrefa.Text)
        mt = Trim(txtMiasto.Text)
        ptw = Trim(txtPanstwo.Text)
        l1m = txtDlugStopien.Text
        l2m = txtDlugMinuty.Text
        b1m = txtSzerStopien.Text
        b2m = txtSzerMinuty.Text
        dg = txtWE.Text
        sg = txtNS.Text
        ' Degrees plus minutes / 60, negative for W and S; for example 52° 14' N gives bm =
        ' 52.2333.
        lm = l1m + l2m / 60
        If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60
        If sg = "S" Then bm = -bm
        ' Called only after lm and bm hold their signed values.
        wspolrzgeogr()
        sd = Trim(cboDomy.Text)
        ' Any house option other than the three listed maps to "n".
        If sd = "Bez domów" Then
            bezdom = "t"
        ElseIf sd = "Równe od Asc" Then
            bezdom = "a"
        ElseIf sd = "Równe od MC" Then
            bezdom = "m"
        Else
            bezdom = "n"
        End If
        ' A label other than these two leaves unic unchanged.
        If lblCzas.Text = "czas efemerydalny" Then
            unic = 0
        ElseIf lblCzas.Text = "czas rzeczywisty" Then
            unic = 1
        End If
        osoba1 = Trim(txtImie.Text & " " & txtNazwisko.Text)
        ' datybiez must run first because it fills databiez.
        datybiez()
        osoba2 = databiez
        osoba3 = mt
        If Not Trim(ptw) = "Polska" Then
            ' The country is appended to the place unless it is "Polska".
            osoba3 = mt & " " & Trim(ptw)
        End If
        ' lw and typ are set before czasgw, domy and pozycje, which run in that order.
        lw = "r"
        typ = 1
        czasgw()
        domy("")
        pozycje("")
        Dim j, k As Integer
        If horoskop = "tranzyty" Then
            Dim dn As Byte
            ' Copies 20 − 4·aspdom entries of s and w into s1 and w1 (16 when aspdom is 1) before
            ' aspekty replaces them.
            For j = 1 To 20 - 4 * aspdom
                s1(j) = s(j)
                w1(j) = w(j)
            Next
            aspekty()
            For dn = 1 To 20
                For k = 1 To 20 - 4 * aspdom
                    ' Without houses (bezdom = "t"), rows and columns 2, 13, 14 and those above 18
                    ' of avrad are zeroed; all other cells copy av.
                    If bezdom = "t" And (dn = 2 Or dn = 13 Or dn = 14 Or dn > 18 Or k = 2 Or k = 13 Or k = 14 Or k > 18) Then
                        avrad(dn, k) = 0
                    Else
                        avrad(dn, k) = av(dn, k)
                    End If
                Next
            Next
        End If
        bw = osobahb
        lw = lwahb
        ' The list entry is surname, first name, date and city, separated by two spaces.
        spis = Trim(txtNazwisko.Text) & "  " & Trim(txtImie.Text) & "  " & databiez & "  " & Trim(txtMiasto.Text)
    End Sub
    ''' <summary>
    ''' Shows the wait cursor while the chart is computed and saved to slot A.
    ''' </summary>
    Public Sub wprowadzA()
        Me.Cursor = Cursors.WaitCursor
        ' When spb is 1, wykreslbiezacy runs instead of wprowadz.
        If spb = 1 Then wykreslbiezacy() Else wprowadz()
        ' pamiecA follows the calculation, and spis, which wprowadz sets, is then shown as slot
        ' A's caption.
        pamiecA()
        txtPamiecA.Text = "  " & Trim(spis)
        optPamiecA.Checked = True
        Me.Cursor = Cursors.Default
    End Sub
End Class
