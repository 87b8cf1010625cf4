' Shows a stored chart from the current list on the form and lets the user exchange the chart
' slots held in memory. Picking an entry reads its record number from the bracketed suffix of the
' combo text. It then reads that record with FileGet and fills the name, date, time and place
' controls according to the record's type. It also fills shared fields and locks the controls. The
' two swap buttons exchange every per-slot array, date part, place field, name and memory label
' between slots A and B, or between slot B and the third slot.
Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form
	
    Private Sub cboBiezacaPamiec_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)   Handles cboBiezacaPamiec.SelectedIndexChanged
        ' Any runtime error jumps to the empty label and leaves the handler. The fields set so far
        ' keep their new values, and nom stays 2 because it is reset only on the normal path.
        On Error GoTo cboBiezacaPamiec_Click_Error
        ' The record number is read from the combo text. For "Kowalski [42]" the last six
        ' characters are "i [42]" and the first five of those are "i [42". The loop strips to
        ' "[42" and the next line gives "42". If no "[" is among those five characters, the string
        ' shrinks to empty, Strings.Right gets a length of -1 and throws, and the error handler is
        ' reached.
        num = Mid(Strings.Right(cboBiezacaPamiec.Text, 6), 1, 5)
        Do While Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        Loop 
        ObecnyRecord = Strings.Right(num, Len(num) - 1)
        Deklar.spb = 1
        nom = 2
        schowajMiasto()
        schowajOsobe()
        ' Reads the record numbered ObecnyRecord from the open random-access file into objB, which
        ' is then cast to BiezacyInfo.
        FileGet(Deklar.BiezNum, Deklar.objB, ObecnyRecord)
        Biezacy = DirectCast(objB, BiezacyInfo)
        nieradix = Trim(Deklar.Biezacy.nieradix)
        dataplik = Trim(Deklar.Biezacy.dataplik)
        ' For "Kontakt" records every date, time and zone control is hidden. The zone list label
        ' also needs the foreign-place option to be checked.
        lblData.Visible = nieradix <> "Kontakt"
        lblCzas.Visible = nieradix <> "Kontakt"
        lblStrefa.Visible = nieradix <> "Kontakt"
        txtStrefa.Visible = nieradix <> "Kontakt"
        txtCzasStrefowy.Visible = nieradix <> "Kontakt"
        lblStrefy.Visible = (nieradix <> "Kontakt") And (optZagraniczne.Checked = True)
        Data.Visible = nieradix <> "Kontakt"
        Czas.Visible = nieradix <> "Kontakt"
        DzienTygodnia.Visible = nieradix <> "Kontakt"
        If nieradix = "Radix" Then
            lblImie.Text = "imię"
            txtImie.Text = Trim(Biezacy.imie)
            lblNazwisko.Text = "nazwisko"
            txtNazwisko.Text = Trim(Biezacy.nazwisko)
            lblPlec.Visible = True
            txtPlec.Visible = True
            txtPlec.Text = Biezacy.plec
        Else
            lblImie.Text = "horoskop"
            lblNazwisko.Text = "ze spisu bieżącego"
            lblPlec.Visible = False
            txtPlec.Visible = False
            txtPlec.Text = Vbnullstring
            txtImie.Text = nieradix
            If nieradix = "Kontakt" Then
                txtImie.Text = txtImie.Text & " " & dataplik
                txtNazwisko.Text = Trim(Biezacy.imie) & " - " & Trim(Biezacy.nazwisko)
            ElseIf nieradix = "Relacja" Then 
                txtNazwisko.Text = Trim(Biezacy.imie) & " - " & Trim(Biezacy.nazwisko)
            ElseIf nieradix = "Wektor chwili" Then 
                txtNazwisko.Text = Trim(Biezacy.imie)
            ElseIf nieradix = "Horoskop efemerydalny" Then 
                txtNazwisko.Text = ""
            ElseIf nieradix = "Aspekt planetarny" Then 
                ' OkreślDataplik fills the shared wyraz, wyraz1 and wyraz2 fields used to build
                ' the description. The type text is written again after the call.
                OkreślDataplik()
                txtImie.Text = nieradix
                txtNazwisko.Text = wyraz & " " & wyraz1 & " i " & wyraz2
            ElseIf nieradix = "Ingres planetarny" Then 
                OkreślDataplik()
                txtImie.Text = nieradix
                txtNazwisko.Text = wyraz1 & " w " & wyraz2
            ElseIf (Strings.Left(nieradix, 9) = "Zaćmienie") Or (Strings.Left(nieradix, 4) = "Faza") Then 
                OkreślDataplik()
                txtNazwisko.Text = wyraz
            ElseIf nieradix = "Poczęcie" Then 
                txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
            Else
                ' Other types append dataplik when it has text; otherwise they show the surname
                ' and first name, or only the first name when the surname is blank.
                If Trim(dataplik) <> Vbnullstring Then
                    txtImie.Text = txtImie.Text & " " & dataplik
                    txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
                Else
					If Trim(Biezacy.nazwisko) <> Vbnullstring Then
                        txtNazwisko.Text = Trim(Biezacy.nazwisko) & " " & Trim(Biezacy.imie)
                    Else
                        txtNazwisko.Text = Trim(Biezacy.imie)
                    End If
                End If
            End If
            txtImie.Text = Trim(txtImie.Text)
            txtNazwisko.Text = Trim(txtNazwisko.Text)
        End If
        imienazw = Trim(txtImie.Text) & " " & Trim(txtNazwisko.Text)
        nazwimie = Trim(txtNazwisko.Text) & " " & Trim(txtImie.Text)
        imie = Trim(txtImie.Text)
        nazwis = Trim(txtNazwisko.Text)
        ' The DateTime constructor throws on a zero year or month, so a "Projekt" record with an
        ' unset date skips this step instead of falling into the error handler.
        If nieradix <> "Kontakt" And Not (nieradix = "Projekt" And (Biezacy.rok = 0 Or Biezacy.miesiac = 0)) Then
            Data.Value = New DateTime(Biezacy.rok, Biezacy.miesiac, Biezacy.dzien)
            Czas.Value = New DateTime(Biezacy.rok, Biezacy.miesiac, Biezacy.dzien, Biezacy.godzina, Biezacy.minuty, Biezacy.sekundy)
        End If
        txtMiasto.Text = Trim(Biezacy.miasto)
        mt = Trim(txtMiasto.Text)
        ' Projected charts carry no zone, coordinates or comment, so those boxes are cleared. The
        ' persons that make up the projection are taken from osobaB1 and osobaB2.
        If nieradix = "Projekt" Then
            If (Biezacy.rok = 0) Or (Biezacy.miesiac = 0) Then
                Data.Text = vbNullString
                DzienTygodnia.Text = vbNullString
            End If
            txtStrefa.Text = vbnullstring
            txtPanstwo.Text = vbnullstring
            txtDlugStopien.Text = vbnullstring
            txtDlugMinuty.Text = vbnullstring
            txtWE.Text = vbnullstring
            txtSzerStopien.Text = vbnullstring
            txtSzerMinuty.Text = vbnullstring
            txtNS.Text = vbnullstring
            txtKomentarz.Text = vbnullstring
            imienazw = Trim(Biezacy.imie) & " " & Trim(Biezacy.nazwisko)
            nazwis = Trim(Biezacy.nazwisko)
            ir = Biezacy.osobaB1
            ip = Biezacy.osobaB2
            cboDomy.Text = "Projektowane"
            lblCzas.Text = "czas projektowany"
        Else
            ' mpol records the choice of place list as "p" when the country is "Polska" and "z"
            ' for any other country.
            If Trim(Biezacy.panstwo) = "Polska" Then
                optPolskie.Checked = True
                mpol = "p"
            Else
                optZagraniczne.Checked = True
                mpol = "z"
            End If
            txtMiasto.Text = Trim(Biezacy.miasto)
            mt = Trim(txtMiasto.Text)
            txtPanstwo.Text = Trim(Biezacy.panstwo)
            ptw = Trim(txtPanstwo.Text)
            If nieradix = "Kontakt" Then
                txtStrefa.Text = vbnullstring
            Else
                txtStrefa.Text = Trim(Biezacy.strefa)
                tetka = Trim(Biezacy.tetka)
                tetkamiast = tetka
            End If
            ' Degrees under 100 are taken as a two-character slice of ng at offset 2n+1; for
            ' example, n = 5 reads characters 11 and 12. Larger values are shown as stored. The
            ' minute and latitude fields always use the slice.
            If Val(Biezacy.stopnieDlug) < 100 Then
                txtDlugStopien.Text = Mid(ng, 2 * CByte(Biezacy.stopnieDlug) + 1, 2)
            Else
                txtDlugStopien.Text = Trim(Biezacy.stopnieDlug)
            End If
            txtDlugMinuty.Text = Mid(ng, 2 * CByte(Biezacy.minutyDlug) + 1, 2)
            txtWE.Text = Trim(Biezacy.dlugGeog)
            txtSzerStopien.Text = Mid(ng, 2 * CByte(Biezacy.stopnieSzer) + 1, 2)
            txtSzerMinuty.Text = Mid(ng, 2 * CByte(Biezacy.minutySzer) + 1, 2)
            txtNS.Text = Trim(Biezacy.szerGeog)
            ' Decimal longitude, negative for west. For example, "73" degrees, "30" minutes and
            ' "W" give -73.5.
            lm = Val(txtDlugStopien.Text) + Val(txtDlugMinuty.Text) / 60
            If txtWE.Text = "W" Then lm = - lm
            txtKomentarz.Text = Trim(Biezacy.komentarz)
            cboDomy.Text = Trim(Biezacy.sysdom)
            ' A uni value of 1 marks real (universal) time; any other value is labelled ephemeris
            ' time.
            If Val(Biezacy.uni) = 1 Then
                lblCzas.Text = "czas rzeczywisty"
            Else
                lblCzas.Text = "czas efemerydalny"
            End If
        End If
        ' zmiana = "n" is set before werdatjul runs, which then works from the date, time and
        ' place just loaded.
        zmiana = "n"
        werdatjul()
        ' spisbiez is the one-line summary of the loaded record. "Kontakt" omits date and time,
        ' eclipses insert the OkreślDataplik text, and other types insert dataplik only when it is
        ' not blank.
        If nieradix = "Kontakt" Then
            spisbiez = nieradix & " " & Trim(dataplik) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.miasto)
        ElseIf Strings.Left(nieradix, 9) = "Zaćmienie" Then 
            OkreślDataplik()
            spisbiez = nieradix & " " & wyraz & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
        ElseIf Trim(dataplik) <> vbnullstring Then
            spisbiez = nieradix & " " & Trim(dataplik) & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
        Else
            spisbiez = nieradix & "  " & Trim(Biezacy.osobaSpis) & "  " & Trim(Biezacy.dzien) & "." & Trim(Biezacy.miesiac) & "." & Trim(Biezacy.rok) & "  " & Trim(Biezacy.godzina) & ":" & Trim(Biezacy.minuty) & ":" & Trim(Biezacy.sekundy) & "  " & Trim(Biezacy.miasto)
        End If
        nieradixc = Trim(Biezacy.nieradix)
        ' A record loaded from the list is shown read-only. Its text boxes are locked, and its
        ' pickers and combos are disabled.
        txtKomentarz.ReadOnly = True
        txtImie.ReadOnly = True
        txtNazwisko.ReadOnly = True
        txtPlec.ReadOnly = True
        Data.Enabled = False
        DzienTygodnia.Enabled = False
        Czas.Enabled = False
        cboDomy.Enabled = False
        txtStrefa.ReadOnly = True
        cboMiasta.Enabled = False
        cboTown.Enabled = False
        cboTowns.Enabled = False
        sbf = ObecnyRecord
        ' The zone lookup runs again for the loaded place. ZnajdzTabliceStrefy runs only when the
        ' city lookup leaves tetka as "0". A zone text of "m" overrides tetka after tetkamiast has
        ' been saved.
        ZnajdzTetkeMiasta()
        If tetka = "0" Then ZnajdzTabliceStrefy()
        tetkamiast = tetka
        If txtStrefa.Text = "m" Then tetka = "m"
        ' Clearing nom ends the loading state that was set at the start.
        nom = 0
        Exit Sub
cboBiezacaPamiec_Click_Error: 
    End Sub
    
    Private Sub cboDomy_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)   Handles cboDomy.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        ' Backspace passes through. Enter moves focus to the date picker and is not marked
        ' handled. Every other key is replaced with character 0 and swallowed, so the house-system
        ' combo cannot be typed into.
        Select Case KeyAscii
            Case System.Windows.Forms.Keys.Back
            Case System.Windows.Forms.Keys.Return
                Data.Focus()
            Case Else
                KeyAscii = 0
        End Select
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub
    
    Private Sub cmdCzasNieokreślony_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)   Handles cmdCzasNieokreślony.Click
        ' DateTime.Parse of a bare time gives noon on the current date. g and f hold the same
        ' 12:00, and turning houses off reflects that the birth time is unknown.
        Czas.Value = DateTime.Parse("12:00")
        g = 12
        f = 0
        cboDomy.Text = "Bez domów"
        bezdom = "t"
    End Sub
    
    Private Sub cmdZamien12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)   Handles cmdZamien12.Click
        Dim i As Byte
        ' The loop bound depends on aspdom and wysPla. When both flags are false, 18 entries are
        ' swapped. If the flags hold VB's True value (-1), aspdom alone gives 22 and wysPla gives
        ' 26, because True counts as -1 in arithmetic.
        For i = 1 To 18 - 4 * (aspdom And Not wysPla) - 8 * wysPla
            swap(sA(i), sB(i))
            swap(wA(i), wB(i))
            swapByte(kaA(i), kaB(i))
        Next 
        For i = 1 To 12
            swap(xA(i), xB(i))
        Next 
        ' Harmonic copies exist only for harmonic charts, so the fixed 18 and 12 entries are
        ' swapped only then.
        If Strings.Left(horoskop, 6) = "harmon" Then
            For i = 1 To 18
                swap(sAhar(i), sBhar(i))
            Next 
            For i = 1 To 12
                swap(xAhar(i), xBhar(i))
            Next
            swapString(bezdomAhar, bezdomBhar)
            swapString(imienazwAhar, imienazwBhar)
            swapString(nazwisAhar, nazwisBhar)
            swapString(osobaA1har, osobaB1har)
            swapString(osobaA2har, osobaB2har)
            swapString(osobaA3har, osobaB3har)
        End If
        ' The remaining swaps move the slot's date parts, place, coordinates, sex, house flags,
        ' Julian values, names, type and person links, so that no mixed slot is left.
        swapShort(yyA, yyB)
        swapByte(mmA, mmB)
        swapByte(ddA, ddB)
        swapByte(ggA, ggB)
        swapByte(ffA, ffB)
        swapString(scA, scB)
        swapString(mtA, mtB)
        swapString(ptwA, ptwB)
        swapByte(l1mA, l1mB)
        swapByte(l2mA, l2mB)
        swapString(dgA, dgB)
        swapByte(b1mA, b1mB)
        swapByte(b2mA, b2mB)
        swapString(sgA, sgB)
        swapString(seksusA, seksusB)
        swapString(bezdomA, bezdomB)
        swapString(sdA, sdB)
        swap(jdA, jdB)
        swap(eA, eB)
        swapString(imienazwA, imienazwB)
        swapString(nazwisA, nazwisB)
        swapString(nieradixA, nieradixB)
        swapByte(irA, irB)
        swapByte(ipA, ipB)
        swapString(osobaA1, osobaB1)
        swapString(osobaA2, osobaB2)
        swapString(osobaA3, osobaB3)
        ' wyraz1 and wyraz2 are shared fields and are used here as temporaries. Any values left in
        ' them by OkreślDataplik are overwritten.
        wyraz1 = txtPamiecA.Text
        wyraz2 = txtPamiecB.Text
        txtPamiecA.Text = wyraz2
        txtPamiecB.Text = wyraz1
        swapByte(kontA, kontB)
    End Sub
    
    Private Sub cmdZamien23_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)   Handles cmdZamien23.Click
        Dim i As Byte
        ' Same as the A/B exchange, but between slot B and the third slot, whose arrays and fields
        ' use the suffixes 3, C and kk.
        For i = 1 To 18 - 4 * (aspdom And Not wysPla) - 8 * wysPla
            swap(sB(i), s3(i))
            swap(wB(i), w3(i))
            swapByte(kaB(i), kka3(i))
        Next 
        For i = 1 To 12
            swap(xB(i), xx3(i))
        Next 
        If Strings.Left(horoskop, 6) = "harmon" Then
            For i = 1 To 18
                swap(sChar(i), sBhar(i))
            Next 
            For i = 1 To 12
                swap(xChar(i), xBhar(i))
            Next
            swapString(bezdomChar, bezdomBhar)
            swapString(imienazwChar, imienazwBhar)
            swapString(nazwisChar, nazwisBhar)
            swapString(osobaC1har, osobaB1har)
            swapString(osobaC2har, osobaB2har)
            swapString(osobaC3har, osobaB3har)
        End If
        swapShort(yyB, yy3)
        swapByte(mmB, mm3)
        swapByte(ddB, dd3)
        swapByte(ggB, gg3)
        swapByte(ffB, ff3)
        swapString(scB, sc3)
        swapString(mtB, mt3)
        swapString(ptwB, ptw3)
        swapByte(l1mB, l1m3)
        swapByte(l2mB, l2m3)
        swapString(dgB, dg3)
        swapByte(b1mB, b1m3)
        swapByte(b2mB, b2m3)
        swapString(sgB, sg3)
        swapString(seksusB, seksusC)
        swapString(bezdomB, bezdom3)
        swapString(sdB, sd3)
        swap(jdB, jd3)
        swap(eB, e3)
        swapString(imienazwB, imienazw3)
        swapString(nazwisB, nazwis3)
        swapString(nieradixB, nieradix3)
        swapByte(irB, ir3)
        swapByte(ipB, ip3)
        swapString(osobaB1, osobaC1)
        swapString(osobaB2, osobaC2)
        swapString(osobaB3, osobaC3)
        ' The memory labels of slots B and C are exchanged through the shared wyraz1 and wyraz2
        ' fields.
        wyraz1 = txtPamiecB.Text
        wyraz2 = txtPamiecC.Text
        txtPamiecB.Text = wyraz2
        txtPamiecC.Text = wyraz1
        swapByte(kontB, kontC)
    End Sub
End Class
