' This part of the form records the layout of its date, calendar and city controls, works out a
' time-zone code for the chosen place, and restores the date and time inputs each time the form is
' activated. wczytajMiastaLocal copies the bounds and font sizes of three control groups into the
' karta arrays at slots 0 to 41, once per setting of blokuj to True. znajdzTetkeMiasta reads the
' city, country and degree fields with the shared mpol and ptw, then sets tetka, sc and strefa1 to
' strefa5, and may ask the user to pick a zone from lstStrefy. The Activated handler sizes the
' form from frmAstrolog, derives the scale factors and copies the saved y, m, d, g, f, skd and sc
' values back before filling Data, Czas and DzienTygodnia.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saved code; on activation it replaces tetka only when it and both txtMiasto and txtStrefa
    ''' are non-empty.
    ''' </summary>
    Dim tetkazap As String
    ''' <summary>
    ''' yform to skdform are copied into y, m, d, g, f and skd on every activation; skdform is used
    ''' only when liczSekundy is set.
    ''' </summary>
    Dim yform As Integer
    Dim mform As Integer
    Dim dform As Integer
    Dim gform As Integer
    Dim fform As Integer
    Dim skdform As Integer
    ''' <summary>
    ''' Copied into sc on activation after the tetkazap check, so it overrides the sc taken from
    ''' txtStrefa there.
    ''' </summary>
    Dim scform As String

    ''' <summary>
    ''' The karta slot is the control's position in the lists below plus a fixed base (0, 6 or 15),
    ''' so reordering a list moves data between slots.
    ''' </summary>
    Private Sub wczytajMiastaLocal()
        ' Index j goes to slot j; slot 1 (Kalendarz) is not measured.
        Dim kontrolkiE() As Control = {
                panData,
                Kalendarz,
                panMiasto,
                cmdExit,
                lblEfemerydalny,
                cmdOK
    }

        ' Slots 6 to 14. cmdCzasZegarowy is also in the next list, so its bounds are stored twice,
        ' at slots 8 and 39.
        Dim kontrolkiK() As Control = {
            lblData,
            Data,
            cmdCzasZegarowy,
            lblCzas,
            Czas,
            lblDzienTyg,
            DzienTygodnia,
            chkDomy,
            chkKalendarz
}

        ' 27 entries filling slots 15 to 41, so each karta array must hold at least 42 elements.
        Dim kontrolkiM() As Control = {
            lblMiasto,
            txtMiasto,
            lblPanstwo,
            txtPanstwo,
            lblDługGeogr,
            txtDlugStopien,
            lblSepDlugStopien,
            txtDlugMinuty,
            lblSepDlugMinuty,
            txtWE,
            lblSzerGeogr,
            txtSzerStopien,
            lblSepSzerStopien,
            txtSzerMinuty,
            lblSepSzerMinuty,
            txtNS,
            lblStrefa,
            chkGMT,
             lstStrefy,
             txtStrefa,
            txtCzasStrefowy,
            cboMiasta,
            cboTown,
            cboTowns,
            cmdCzasZegarowy,
            cmdNoweMiasto,
            fraMiasto}
        Dim j As Int16
        Dim i As Int16
        Dim k As Int16
        ' blokuj is cleared at the end, so later calls keep the first snapshot until something
        ' sets it True again.
        If blokuj = True Then
            For j = 0 To 5
                ' Slot 1 gets fixed numbers instead of Kalendarz's own bounds and font size.
                If j <> 1 Then
                    kartaL(j) = kontrolkiE(j).Left
                    kartaT(j) = kontrolkiE(j).Top
                    kartaW(j) = kontrolkiE(j).Width
                    kartaH(j) = kontrolkiE(j).Height
                    kartaF(j) = kontrolkiE(j).Font.Size
                Else
                    kartaL(j) = 88
                    kartaT(j) = 142
                    kartaW(j) = 815
                    kartaH(j) = 162
                    kartaF(j) = 8.25
                End If
            Next j
            For i = 0 To 8
                kartaL(i + 6) = kontrolkiK(i).Left
                kartaT(i + 6) = kontrolkiK(i).Top
                kartaW(i + 6) = kontrolkiK(i).Width
                kartaH(i + 6) = kontrolkiK(i).Height
                kartaF(i + 6) = kontrolkiK(i).Font.Size
            Next i
            For k = 0 To 26
                kartaL(k + 15) = kontrolkiM(k).Left
                kartaT(k + 15) = kontrolkiM(k).Top
                kartaW(k + 15) = kontrolkiM(k).Width
                kartaH(k + 15) = kontrolkiM(k).Height
                kartaF(k + 15) = kontrolkiM(k).Font.Size
            Next k
            blokuj = False
        End If
    End Sub
    ''' <summary>
    ''' Leaves its result in tetka: "0" when nothing is found, "s" when the zone itself is in
    ''' strefa1 (and usually sc), otherwise a code string.
    ''' </summary>
    Private Sub znajdzTetkeMiasta()
        Dim i As Int16
        Dim maxi As Int16
        ' Default result, kept if no branch below finds a match.
        tetka = "0"
        ' Local city list: match on trimmed name plus whole degrees of longitude and latitude;
        ' minutes are ignored.
        If mpol = "p" Then
            maxi = LastMiasta
            For i = 1 To maxi
                If Trim(miasto(i)) = txtMiasto.Text And miastosd(i) = txtDlugStopien.Value And miastoss(i) = txtSzerStopien.Value Then
                    tetka = Trim(miastost(i))
                    Exit For
                End If
            Next i
        Else
            ' Countries in the first groups give a zone offset string in sc with tetka "s", for
            ' example Burma gives sc "6.5"; later countries give a code in tetka and leave sc
            ' untouched. A name not listed leaves tetka at "0".
            If ptw = "Burkina Faso" Or ptw = "Ivory Coast" Or ptw = "Sao Tome and Principe" Or ptw = "Togo" Or ptw = "Western Sahara" Then
                sc = "0"
                tetka = "s"
            ElseIf ptw = "Angola" Or ptw = "Cameroon" Or ptw = "Central African Republic" Or ptw = "Congo" Or ptw = "Gabon" Or ptw = "Nigeria" Then
                sc = "1"
                tetka = "s"
            ElseIf ptw = "Burundi" Or ptw = "Malavi" Or ptw = "Mozambique" Or ptw = "Rwanda" Or ptw = "Swaziland" Or ptw = "Zambia" Or ptw = "Zimbabwe" Then
                sc = "2"
                tetka = "s"
            ElseIf ptw = "Comoros" Or ptw = "Djibouti" Or ptw = "Kuwait" Or ptw = "North Yemen" Or ptw = "South Yemen" Then
                sc = "3"
                tetka = "s"
            ElseIf ptw = "Mauritius" Or ptw = "Oman" Or ptw = "Seychelles" Or ptw = "United Arab Emirates" Then
                sc = "4"
                tetka = "s"
            ElseIf ptw = "Maldives" Then
                sc = "5"
                tetka = "s"
            ElseIf ptw = "Burma" Then
                sc = "6.5"
                tetka = "s"
            ElseIf ptw = "Solomon Islands" Then
                sc = "11"
                tetka = "s"
            ElseIf ptw = "Fiji" Or ptw = "Tuvalu" Then
                sc = "12"
                tetka = "s"
            ElseIf ptw = "Senegal" Then
                sc = "-1"
                tetka = "s"
            ElseIf ptw = "Antiqua and Barbuda" Or ptw = "Dominica" Or ptw = "Grenada" Or ptw = "St. Kitts-Nevis" Or ptw = "St. Lucia" Or ptw = "St. Vincent" Or ptw = "Trinidad and Tobaco" Then
                sc = "-4"
                tetka = "s"
            ElseIf ptw = "Colombia" Then
                sc = "-5"
                tetka = "s"
            ElseIf ptw = "Western Samoa" Then
                sc = "-12"
                tetka = "s"
            ElseIf ptw = "Albania" Then
                tetka = "12"
            ElseIf ptw = "Andorra" Then
                tetka = "121"
            ElseIf ptw = "Armenia" Then
                tetka = "122"
            ElseIf ptw = "Austria" Then
                tetka = "9"
            ElseIf ptw = "Belgium" Then
                tetka = "18"
            ElseIf ptw = "Bosnia i Herzegovina" Or ptw = "Kosovo" Or ptw = "Crna Gora" Or ptw = "Croatia" Or ptw = "Serbia" Or ptw = "Slovenia" Then
                tetka = "19"
            ElseIf ptw = "Cyprus" Then
                tetka = "22"
            ElseIf ptw = "Czechy" Or ptw = "Slovakia" Then
                tetka = "8"
            ElseIf ptw = "Denmark" Then
                tetka = "23"
            ElseIf ptw = "Estonia" Then
                tetka = "29"
            ElseIf ptw = "Fareoe Islands" Then
                tetka = "30"
            ElseIf ptw = "Finland" Then
                tetka = "31"
            ElseIf ptw = "Gibraltar" Then
                tetka = "72"
            ElseIf ptw = "Greece" Then
                tetka = "73"
            ElseIf ptw = "Guernesey" Then
                tetka = "74"
            ElseIf ptw = "Hungary" Then
                tetka = "10"
            ElseIf ptw = "Ireland" Then
                tetka = "76"
            ElseIf ptw = "Ireland Northern" Then
                tetka = "77"
            ElseIf ptw = "Isla de Man" Then
                tetka = "24"
            ElseIf ptw = "Island" Then
                tetka = "75"
            ElseIf ptw = "Jersey" Then
                tetka = "86"
            ElseIf ptw = "Kyrgystan" Then
                tetka = "93"
            ElseIf ptw = "Latvia" Then
                tetka = "94"
            ElseIf ptw = "Liechtenstein" Then
                tetka = "95"
            ElseIf ptw = "Lithuania" Then
                tetka = "96"
            ElseIf ptw = "Luxembourg" Then
                tetka = "97"
            ElseIf ptw = "Macedonia" Then
                tetka = "98"
            ElseIf ptw = "Malta" Then
                tetka = "99"
            ElseIf ptw = "Monaco" Then
                tetka = "102"
            ElseIf ptw = "Norway" Then
                tetka = "112"
            ElseIf ptw = "Romania" Then
                tetka = "116"
            ElseIf ptw = "San Marino" Then
                tetka = "82"
            ElseIf ptw = "Scotland" Then
                tetka = "117"
            ElseIf ptw = "Sweden" Then
                tetka = "126"
            ElseIf ptw = "Switzerland" Then
                tetka = "127"
            ElseIf ptw = "Tajikistan" Then
                tetka = "128"
            ElseIf ptw = "Turkmenistan" Then
                tetka = "132"
            ElseIf ptw = "USA AR" Then
                tetka = "251"
            ElseIf ptw = "USA CA" Then
                tetka = "252"
            ElseIf ptw = "USA DC" Then
                tetka = "272"
            ElseIf ptw = "USA GI" Then
                tetka = "304"
            ElseIf ptw = "USA PR" Then
                tetka = "1165"
            ElseIf ptw = "USA SC" Then
                tetka = "1168"
            ElseIf ptw = "USA WY" Then
                tetka = "1384"
            End If
            ' A zone from the country list becomes the only candidate; strefa3 to strefa5 keep
            ' their earlier values.
            If tetka = "s" Then
                strefa1 = sc
                strefa2 = ""
            ElseIf Val(tetka) <= 0 Then
                maxi = LastTowns
                For i = 1 To maxi
                    If Trim(city(i)) = txtMiasto.Text And Trim(cityp(i)) = txtPanstwo.Text And citysd(i) = txtDlugStopien.Value And cityss(i) = txtSzerStopien.Value Then
                        ' "t" in citys1 marks a row whose citys2 is a code; otherwise citys1 to
                        ' citys5 are candidate zones.
                        If Trim(citys1(i)) = "t" Then
                            tetka = Trim(citys2(i))
                        Else
                            tetka = "s"
                            strefa1 = Trim(citys1(i))
                            strefa2 = Trim(citys2(i))
                            strefa3 = Trim(citys3(i))
                            strefa4 = Trim(citys4(i))
                            strefa5 = Trim(citys5(i))
                            ' If the zone already in sc is one of the candidates, it is kept
                            ' without asking the user.
                            If sc <> "" And (sc = strefa1 Or sc = strefa2 Or sc = strefa3 Or sc = strefa4 Or sc = strefa5) Then
                                scdek = sc
                            Else
                                ' Rebuild the zone list from the non-empty candidates.
                                Me.lstStrefy.Items.Clear()
                                lstStrefy.Visible = True
                                If strefa1 <> Nothing Then lstStrefy.Items.Add(strefa1)
                                ' With no second candidate the first one goes straight into
                                ' txtStrefa and the list stays hidden.
                                If strefa2 <> Nothing Then
                                    lstStrefy.Items.Add(strefa2)
                                Else
                                    txtStrefa.Text = strefa1
                                    lstStrefy.Visible = False
                                End If
                                ' The list is 61 tall when there are three or more entries, 42
                                ' otherwise.
                                If strefa3 <> Nothing Then
                                    lstStrefy.Items.Add(strefa3)
                                    lstStrefy.Height = 61
                                Else
                                    lstStrefy.Height = 42
                                End If
                                If strefa4 <> Nothing Then lstStrefy.Items.Add(strefa4)
                                If strefa5 <> Nothing Then lstStrefy.Items.Add(strefa5)
                                ' One entry means no choice is needed; with several, sc is cleared
                                ' and the first entry preselected until the user chooses.
                                If lstStrefy.Items.Count = 1 Then
                                    sc = lstStrefy.Items(0).ToString
                                    scdek = sc
                                Else
                                    lstStrefy.Visible = True
                                    txtStrefa.Text = Nothing
                                    sc = ""
                                    MsgBox("Wybierz właściwą strefę czasową z " & lstStrefy.Items.Count.ToString & " możliwych stref", MsgBoxStyle.Exclamation, "Wybór strefy czasowej")
                                    lstStrefy.SelectedIndex = 0
                                End If
                                Exit For
                            End If
                        End If
                        ' Stops at the first matching row whether or not a list was shown.
                        Exit For
                    End If
                Next i
            End If
        End If
        ' i equals maxi + 1 only when a loop ran to the end without Exit For. For example, with
        ' LastTowns 500 and no matching row, i ends at 501 and tetka resets to "0". When no loop
        ' ran, i and maxi are both 0, so the test fails and tetka is kept.
        If i = maxi + 1 Then
            tetka = "0"
        End If
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the saved fields below overwrite any values changed since the
    ''' form was last shown.
    ''' </summary>
    Private Sub frmMiastaDMR_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "MiastaDMR"
        ' Unless lupka is set, the host window is forced to 1000 by 700 first.
        If lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        ' The form is sized a little smaller than the host and scaled against a 990 by 667 base.
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        ' skalaF takes the smaller factor. A host of 1210 by 700 gives a 1200 by 667 form, so
        ' skalaX is about 1.21, skalaY is 1 and skalaF is 1.
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
        tetka = tetkamiast
        kal = chkKalendarz.Checked
        chkDomy.Checked = wkde
        wkd = wkde
        ' Shown only when lw is "t" and horoskop is not "wektor".
        chkDomy.Visible = lw = "t" And horoskop <> "wektor"
        Call okreslStan()
        ' This sc is replaced a few lines down by scform.
        If tetkazap <> Nothing And txtMiasto.Text <> Nothing And txtStrefa.Text <> Nothing Then
            tetka = tetkazap
            sc = txtStrefa.Text
        End If
        y = yform
        m = mform
        d = dform
        g = gform
        f = fform
        ' Seconds are zeroed when liczSekundy is off, so Czas below never shows stale seconds.
        If liczSekundy Then
            skd = skdform
        Else
            skd = 0
        End If
        sc = scform
        If kal = True Then
            ' Time can be edited only when grafik is off and the form is not in the "pusty"
            ' horoscope with dni above 0.
            Czas.Enabled = grafik = False And Not (horoskop = "pusty" And dni > 0)
            ' CShort(True) is -1, so the width is 118 times skalaX with seconds and 88 times
            ' skalaX without.
            Czas.Width = (88 - 30 * CShort(liczSekundy)) * skalaX
            ' In grafik mode the time is set to midnight and its display format is left unchanged.
            If grafik = True Then
                Data.Value = New Date(y, m, d)
                Czas.Value = New Date(y, m, d, 0, 0, 0)
                DzienTygodnia.CustomFormat = "    dddd"
                DzienTygodnia.Value = Data.Value
            Else
                Data.Value = New Date(y, m, d)
                If liczSekundy Then
                    Czas.Value = New Date(y, m, d, g, f, skd)
                    Czas.CustomFormat = " HH:mm:ss"
                Else
                    Czas.Value = New Date(y, m, d, g, f, 0)
                    Czas.CustomFormat = " HH:mm"
                End If
                DzienTygodnia.CustomFormat = "    dddd"
                DzienTygodnia.Value = Data.Value
            End If
        End If
        ' Shown only when uniw is 0.
        lblEfemerydalny.Visible = uniw = 0
        lblCzas.Text = "czas rzeczywisty"
    End Sub
    ''' <summary>
    ''' The tests compare whole flag values: a focus-only change sets blokTab, a change of focus and
    ''' keyboard cues together (UICues.Changed) clears it, and nothing happens while the form is
    ''' hidden.
    ''' </summary>
    Private Sub frmMiastaDMR_ChangeUICues(sender As Object, e As System.Windows.Forms.UICuesEventArgs) Handles Me.ChangeUICues
        If e.Changed = UICues.ChangeFocus And Me.Visible = True Then
            blokTab = True
        ElseIf e.Changed = UICues.Changed And Me.Visible = True Then
            blokTab = False
        End If
    End Sub
End Class
