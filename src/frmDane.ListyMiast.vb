' Handles city selection on the horoscope data form, and exchanges the stored data of set A with
' set 3/C. The swap button trades every array slot, scalar and memo text between the two sets, and
' also the harmonic copies when horoskop starts with "harmon". Each of the three city combo boxes
' loads its list lazily on first drop-down or key press, recording loaded lists as bits in
' cityWczyt(1): 1 for cboTown, 2 for cboTowns, 4 for cboMiasta. Picking an entry reads its
' bracketed record number, fetches that record from a random-access file, and fills the coordinate
' and time-zone fields plus the shared values sc, tetka, lm and bm. While spb is 1, city changes
' are refused unless nieradixc is "Radix".
Partial Class frmDane
    Inherits System.Windows.Forms.Form

    Private Sub cmdZamien31_Click(sender As Object, e As System.EventArgs) Handles cmdZamien31.Click
        Dim i As Byte
        ' If aspdom and wysPla are Booleans, True converts to -1, so the bound is 18 when neither
        ' is set, 22 when only aspdom is set, and 26 whenever wysPla is set.
        Dim iMax As Byte = CByte(18 - 4 * CShort(aspdom And Not wysPla) - 8 * CShort(wysPla))
        Dim iMin As Integer = 1

        For i = iMin To iMax
            swap(sA(i), s3(i))
            swap(wA(i), w3(i))
            swapByte(kaA(i), kka3(i))
        Next
        ' The x arrays always trade 12 entries, whatever bound the loop above used.
        For i = 1 To 12
            swap(xA(i), xx3(i))
        Next

        ' Harmonic data is exchanged only for horoscope kinds whose name begins with "harmon",
        ' with fixed sizes of 18 and 12.
        If Microsoft.VisualBasic.Left(horoskop, 6) = "harmon" Then
            For i = 1 To 18
                swap(sAhar(i), sChar(i))
            Next
            For i = 1 To 12
                swap(xAhar(i), xChar(i))
            Next
            swapString(bezdomAhar, bezdomChar)
            swapString(imienazwAhar, imienazwChar)
            swapString(nazwisAhar, nazwisChar)
            swapString(osobaA1har, osobaC1har)
            swapString(osobaA2har, osobaC2har)
            swapString(osobaA3har, osobaC3har)
        End If

        swapShort(yyA, yy3)
        swapByte(mmA, mm3)
        swapByte(ddA, dd3)
        swapByte(ggA, gg3)
        swapByte(ffA, ff3)
        swapString(scA, sc3)
        swapString(mtA, mt3)
        swapString(ptwA, ptw3)
        swapByte(l1mA, l1m3)
        swapByte(l2mA, l2m3)
        swapString(dgA, dg3)
        swapByte(b1mA, b1m3)
        swapByte(b2mA, b2m3)
        swapString(sgA, sg3)
        swapString(seksusA, seksusC)
        swapString(bezdomA, bezdom3)
        swapString(sdA, sd3)
        swap(jdA, jd3)
        swap(eA, e3)
        swapString(imienazwA, imienazw3)
        swapString(nazwisA, nazwis3)
        swapString(nieradixA, nieradix3)
        swapByte(irA, ir3)
        swapByte(ipA, ip3)
        swapString(osobaA1, osobaC1)
        swapString(osobaA2, osobaC2)
        swapString(osobaA3, osobaC3)
        ' wyraz1 and wyraz2 serve as temporaries for the memo texts, so any earlier contents of
        ' those fields are overwritten.
        wyraz1 = txtPamiecA.Text
        wyraz2 = txtPamiecC.Text
        txtPamiecA.Text = wyraz2
        txtPamiecC.Text = wyraz1

        swapByte(kontA, kontC)

    End Sub

    Private Sub cboTowns_DropDown(sender As Object, e As System.EventArgs) Handles cboTowns.DropDown

        ' Because the guard uses the non-short-circuit And, both conditions are evaluated, and the
        ' list is left unloaded.
        If spb = 1 And nieradixc <> "Radix" Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo, za wyjątkiem horoskopów Radix", MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
            Exit Sub
        End If

        spis2 = "towns"

        ' And binds tighter than Or, so the towns list loads when cityWczyt(1) is below 2 or is 4
        ' or 5, that is, whenever its bit 2 is clear.
        If cityWczyt(1) < 2 Or cityWczyt(1) > 3 And cityWczyt(1) < 6 Then
            Me.Cursor = Cursors.WaitCursor
            ' Holding the flag at 2 during loading means any SelectedIndexChanged raised meanwhile
            ' skips filling the fields, since that handler acts only when the flag is 1.
            townsWczyt = 2
            WczytSpisTowns()
            townsWczyt = 1

            ' CInt(True) is -1, so this rebuilds the bit sum: with the miasta list loaded and the
            ' town list not, 2 + 4 + 0 = 6.
            cityWczyt(1) = (2 - 4 * CInt(miastaWczyt > 0) - 1 * CInt(townWczyt > 0))
            Me.Cursor = Cursors.Default
            cboTowns.Focus()
        End If

    End Sub

    Private Sub cboTowns_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles cboTowns.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        'Ładuj składniki wyboru, gdy obsługiwane są klawiszowe skróty
        'wyboru bez rozwijania listy.
        cboTowns_DropDown(cboTowns, New System.EventArgs())

        ' Enter applies the current text as a selection, then gets turned into Chr(0) and marked
        ' handled so the combo box does not process it further.
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboTowns_SelectedIndexChanged(cboTowns, New System.EventArgs())
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cboTowns_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboTowns.SelectedIndexChanged

        If spb = 1 And nieradixc <> "Radix" Then
            Exit Sub
        End If
        ' Any run-time error, such as a bad record number or an out-of-range coordinate, jumps to
        ' label a and leaves the handler silently.
        On Error GoTo a

        cmdStrefyTowns1.Visible = False
        cmdStrefyTowns2.Visible = False
        cmdStrefyTowns3.Visible = False
        cmdStrefyTowns4.Visible = False
        cmdStrefyTowns5.Visible = False
        nom = 2
        txtStrefa.ReadOnly = True

        ' okinfo sets how much is overwritten: 0 replaces the name and coordinates, 1 only the
        ' coordinates, and 2 or more neither, while the country is always set.
        If okinfo = 0 Then
            schowajMiasto()
        End If

        ' The record number is read from the bracket at the end of the text: "Kraków [123]" gives
        ' " [123", then the loop trims to "[123", and 123 remains. Only up to four digits fit that
        ' window, and with no "[" the loop empties num, so Right gets a negative length and the
        ' error handler ends the call.
        num = Mid(Microsoft.VisualBasic.Right(cboTowns.Text, 6), 1, 5)
        Do While Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        CurrentRecord = (CShort(Microsoft.VisualBasic.Right(num, Len(num) - 1)))
        ' Reads that record number from the random-access file already open under townsNum.
        FileGet(townsNum, objT, CurrentRecord)

        Towns = objT
        ' odkodujTown is given the zero-based record index through bkod and works on Towns.
        bkod = CurrentRecord - 1
        odkodujTown()

        txtStrefyTowns1.Visible = False
        txtStrefyTowns2.Visible = False
        txtStrefyTowns3.Visible = False
        txtStrefyTowns4.Visible = False
        txtStrefyTowns5.Visible = False

        If townsWczyt = 1 Then
            If okinfo = 0 Then
                txtMiasto.Text = Trim(Towns.miasto)
            End If
            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Towns.stopnieDlug)
                txtDlugMinuty.Text = Trim(Towns.minutyDlug)
                txtWE.Text = Trim(Towns.dlugGeog)
                txtSzerStopien.Text = Trim(Towns.stopnieSzer)
                txtSzerMinuty.Text = Trim(Towns.minutySzer)
                txtNS.Text = Trim(Towns.szerGeog)
            End If
            txtPanstwo.Text = Trim(Towns.panstwo)

            ' A strefa1 of "t" marks a record whose zone code is in strefa2. TabeleStref then sets
            ' sc from tetka, and strefazap keeps that result for the branches below.
            If Trim(Towns.strefa1) = "t" Then
                tetkamiast = Trim(Towns.strefa2)
                tetka = tetkamiast
                zmiana = "n"
                TabeleStref()
                strefazap = sc
            Else
                tetkamiast = "0"
            End If

            ' Zones are applied only from 1884 onward, and the GMT checkbox overrides the record's
            ' zone for those years.
            If chkGMT.Checked And y >= 1884 Then 'jednak czas Greenwich
                tetka = "n"
                sc = "0"
                zmiana = "n"
            ElseIf y >= 1884 And Trim(Towns.strefa1) = "t" Then 'standardowe rozwiązanie
                tetka = tetkamiast
                zmiana = "n"
                sc = strefazap
            ElseIf y >= 1884 And Trim(Towns.strefa1) <> Nothing Then
                tetka = "s"
                txtStrefa.Text = Nothing
                sc = Nothing

                cmdStrefyTowns1.Text = Trim(Towns.strefa1)
                cmdStrefyTowns1.Visible = CBool(cmdStrefyTowns1.Text <> "")
                cmdStrefyTowns2.Text = Trim(Towns.strefa2)
                cmdStrefyTowns2.Visible = CBool(cmdStrefyTowns2.Text <> "")
                cmdStrefyTowns3.Text = Trim(Towns.strefa3)
                cmdStrefyTowns3.Visible = CBool(cmdStrefyTowns3.Text <> "")
                cmdStrefyTowns4.Text = Trim(Towns.strefa4)
                cmdStrefyTowns4.Visible = CBool(cmdStrefyTowns4.Text <> "")
                cmdStrefyTowns5.Text = Trim(Towns.strefa5)
                cmdStrefyTowns5.Visible = CBool(cmdStrefyTowns5.Text <> "")

                ' With just one candidate it is taken directly and its button hidden. Otherwise sc
                ' stays empty until the user clicks one of the shown buttons.
                If cmdStrefyTowns1.Text <> "" And cmdStrefyTowns2.Text = "" And cmdStrefyTowns3.Text = "" And cmdStrefyTowns4.Text = "" And cmdStrefyTowns5.Text = "" Then
                    sc = cmdStrefyTowns1.Text
                    strefazap = sc
                    cmdStrefyTowns1.Visible = False
                Else
                    MsgBox("Wybierz właściwą strefę czasową naciskając określający ją przycisk.", MsgBoxStyle.Exclamation, "Wybór strefy czasowej")
                    cmdStrefyTowns1.Focus()
                End If
            ElseIf y >= 1884 Then
                result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & _
                "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                If result = MsgBoxResult.Yes Then
                    ' This picks the nearest meridian, rounding half up, from the degrees and
                    ' minutes, negative for W. 21°01' gives 21.017 / 15 + 0.5 = 1.90, so zone 1, and
                    ' 22°30' gives exactly 2.
                    sc = Int(CDbl(If(txtWE.Text = "W", -1, 1) * (txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15) + 0.5).ToString
                    tetka = "t"
                Else
                    sc = "0"
                    tetka = "n"
                End If
                zmiana = "0"
                strefazap = sc
            Else
                ' Before 1884 both sc and tetka get the marker "m" instead of a zone.
                sc = "m"
                tetka = "m"
                zmiana = "0"
            End If

            ' The longitude in degrees is degrees plus minutes/60, made negative for W: 21°30' W
            ' gives -21.5. Latitude gets the same treatment, negative for S.
            l1m = CByte(txtDlugStopien.Value)
            l2m = CByte(txtDlugMinuty.Value)
            lm = CDbl(l1m + l2m / 60)
            If (txtWE.Text = "W") Then lm = -lm
            b1m = CByte(txtSzerStopien.Value)
            b2m = CByte(txtSzerMinuty.Value)
            bm = CDbl(b1m + b2m / 60)
            If (txtNS.Text = "S") Then bm = -bm

            ' tetkazap keeps the chosen zone kind, and okinfo is reset so the next selection again
            ' fills every field.
            txtStrefa.Text = sc
            tetkazap = tetka
            okinfo = 0
        End If
        nom = 0

        Exit Sub
        'Obsługa błędów
a:

    End Sub

    Private Sub cboMiasta_DropDown(sender As Object, e As System.EventArgs) Handles cboMiasta.DropDown

        If spb = 1 And nieradixc <> "Radix" Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo, za wyjątkiem horoskopów Radix", MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
            Exit Sub
        End If

        spis2 = "miasta"


        ' A value below 4 means bit 4 is clear, so the miasta list has not been loaded yet.
        If cityWczyt(1) < 4 Then
            Me.Cursor = Cursors.WaitCursor
            miastaWczyt = 2
            WczytSpisMiast()
            miastaWczyt = 1

            ' Adds bit 4 directly instead of recomputing from the load flags as the other two
            ' drop-downs do.
            cityWczyt(1) = cityWczyt(1) + 4
            Me.Cursor = Cursors.Default
            cboMiasta.Focus()
        End If

    End Sub

    Private Sub cboMiasta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        'Ładuj składniki wyboru, gdy obsługiwane są klawiszowe skróty
        'wyboru bez rozwijania listy.
        cboMiasta_DropDown(cboMiasta, New System.EventArgs())


        ' Enter applies the selection and is then swallowed, as in the towns combo box.
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs())
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub cboMiasta_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboMiasta.SelectedIndexChanged
        ' Here the error handler is set before the guard, so any error anywhere in the handler
        ' leads to the silent exit.
        On Error GoTo a
        If spb = 1 And nieradixc <> "Radix" Then
            Exit Sub
        End If
        nom = 2
        txtStrefa.ReadOnly = True

        If okinfo = 0 Then
            schowajMiasto()
        End If

        num = Mid(Microsoft.VisualBasic.Right(cboMiasta.Text, 6), 1, 5)
        Do While Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        CurrentRecord = (CShort(Microsoft.VisualBasic.Right(num, Len(num) - 1)))
        FileGet(miastaNum, objM, CurrentRecord)

        Miasta = objM
        bkod = CurrentRecord - 1
        odkodujMiasto()

        If miastaWczyt = 1 Then
            If okinfo = 0 Then
                txtMiasto.Text = Trim(Miasta.miasto)
            End If
            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Miasta.stopnieDlug)
                txtDlugMinuty.Text = Trim(Miasta.minutyDlug)
                txtSzerStopien.Text = Trim(Miasta.stopnieSzer)
                txtSzerMinuty.Text = Trim(Miasta.minutySzer)
            End If
            ' Miasta records carry a single zone code, which TabeleStref turns into sc.
            tetkamiast = Trim(Miasta.strefa)
            tetka = tetkamiast
            zmiana = "n"
            TabeleStref()
            strefazap = sc
            ' Unlike the towns handler, the GMT checkbox wins here regardless of the year.
            If chkGMT.Checked Then  'jednak czas Greenwich
                tetka = "n"
                sc = "0"
            ElseIf y >= 1884 And Val(tetka) > 0 Then 'standardowe rozwiązanie
                sc = strefazap
            ElseIf y >= 1884 Then
                result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & _
                "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", _
                MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                If result = MsgBoxResult.Yes Then
                    ' No W sign is applied here, so 17°02' gives 17.033 / 15 + 0.5 = 1.64 and zone
                    ' 1 always lies east.
                    sc = Int(CDbl((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15) + 0.5).ToString
                    tetka = "t"
                Else
                    sc = "0"
                    tetka = "n"
                End If
                zmiana = "0"
                strefazap = sc
            Else
                sc = "m"
                tetka = "m"
                zmiana = "0"
            End If

            ' These coordinates are stored unsigned, since no W or S negation is applied to lm or
            ' bm here.
            l1m = CByte(txtDlugStopien.Value) : l2m = CByte(txtDlugMinuty.Value) : lm = CDbl(l1m + l2m / 60)
            b1m = CByte(txtSzerStopien.Value) : b2m = CByte(txtSzerMinuty.Value) : bm = CDbl(b1m + b2m / 60)
            txtStrefa.Text = sc
            tetkazap = tetka
            okinfo = 0
        End If
        nom = 0

        Exit Sub
        'Obsługa błędów
a:

    End Sub

    Private Sub cboTown_DropDown(sender As Object, e As System.EventArgs) Handles cboTown.DropDown
        If spb = 1 And nieradixc <> "Radix" Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo, za wyjątkiem horoskopów Radix", MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
            Exit Sub
        End If

        spis2 = "town"

        ' Loads the town list when bit 1 of cityWczyt(1) is clear, that is, for the even values 0
        ' to 6.
        If cityWczyt(1) = 0 Or cityWczyt(1) = 2 Or cityWczyt(1) = 4 Or cityWczyt(1) = 6 Then
            Me.Cursor = Cursors.WaitCursor
            townWczyt = 2
            WczytSpisTown()
            townWczyt = 1

            ' Rebuilds the bit sum with town as bit 1: with the towns list loaded and miasta not,
            ' 1 + 0 + 2 = 3.
            cityWczyt(1) = (1 - 4 * CInt(miastaWczyt > 0) - 2 * CInt(townsWczyt > 0))
            Me.Cursor = Cursors.Default
            cboTown.Focus()
        End If

    End Sub

    Private Sub cboTown_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cboTown.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        'Ładuj składniki wyboru, gdy obsługiwane są klawiszowe skróty
        'wyboru bez rozwijania listy.
        cboTown_DropDown(cboTown, New System.EventArgs())


        ' Enter applies the selection through cboTown_SelectedIndexChanged and is then suppressed.
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboTown_SelectedIndexChanged(cboTown, New System.EventArgs())
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

End Class
