' Partial form code that keeps the time-zone fields consistent with the GMT checkbox, the zone
' list and the typed coordinates, and rescales the form's controls to the main window. The zone
' handlers share module-level state (sc, tetka, strefazap, tetkazap, nom, zmiana) and the
' blokMsgBox flag, which stops a message box from being shown again when a handler sets a control
' and so re-enters itself or another handler. Every zone change ends in txtStrefa_TextChanged,
' which validates the text and fills the zone description. Resizing multiplies stored base
' geometry (kartaL, kartaT, kartaW, kartaH, kartaF) by skalaX and skalaY. Panels then lay out
' their own children in their Resize handlers.
Partial Public Class frmMiastaDMR

    Inherits System.Windows.Forms.Form


    'zmienne stosowane wyłącznie wewnątrz formMiastaDMR

    Private Sub chkGMT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGMT.CheckedChanged
        If blokMsgBox = False And (yp < 1884 Or sc = "m" Or tetka = "m") Then
            blokMsgBox = True
            MsgBox("Czas GMT nie ma sensu przed wprowadzeniem stref czasowych", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            chkGMT.Checked = False
            gmtek = False
            txtStrefa.Text = "m"

            sc = "m"
            tetka = "m"
            Exit Sub

        ElseIf blokMsgBox = True Then
            ' Reached on re-entry, or while an earlier warning is still flagged; the box stays
            ' unchecked until a click clears the flag.
            chkGMT.Checked = False
            Exit Sub

        Else
            gmtek = chkGMT.Checked
            If gmtek = True Then
                tetka = "n"
                sc = "0"
            Else
                ' All eight place fields must be filled before a zone is restored; otherwise the
                ' zone is emptied.
                If txtMiasto.Text <> Nothing And txtPanstwo.Text <> Nothing And txtDlugStopien.Text <> Nothing And txtDlugMinuty.Text <> Nothing And txtWE.Text <> Nothing And txtSzerStopien.Text <> Nothing And txtSzerMinuty.Text <> Nothing And txtNS.Text <> Nothing Then
                    tetka = tetkamiast
                    ' nom is set to 1 whenever the W/E or N/S text changes, so changed
                    ' coordinates, or a missing saved zone, force SprawdzStrefe to recompute
                    ' instead of reusing strefazap.
                    If nom <> 1 And strefazap <> Nothing Then
                        sc = strefazap
                    Else
                        zmiana = "u"
                        SprawdzStrefe(2)
                    End If
                Else
                    sc = Nothing
                    tetka = "0"
                End If
            End If
            tetkazap = tetka
            ' Assigning the text runs txtStrefa_TextChanged, which validates sc and may overwrite
            ' it.
            txtStrefa.Text = sc
        End If
    End Sub

   

    Private Sub lstStrefy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstStrefy.SelectedIndexChanged
        tetka = "s"
        ' The text change validates the entry first, so if it is rejected the box is cleared and
        ' sc and scdek receive an empty string.
        txtStrefa.Text = Trim(lstStrefy.Text)
        sc = txtStrefa.Text
        scdek = sc
    End Sub

    Private Sub txtNS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNS.Leave
        ' Runs only when mpol is "z" and no warning is pending.
        If blokMsgBox = False And mpol = "z" Then
            ' The first empty field takes the focus, checked in the order longitude degrees,
            ' minutes, W/E, then latitude degrees, minutes, N/S.
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                blokMsgBox = True
                If txtDlugStopien.Text = "" Then
                    txtDlugStopien.Focus()
                ElseIf txtDlugMinuty.Text = "" Then
                    txtDlugMinuty.Focus()
                ElseIf txtWE.Text = "" Then
                    txtWE.Focus()
                ElseIf txtSzerStopien.Text = "" Then
                    txtSzerStopien.Focus()
                ElseIf txtSzerMinuty.Text = "" Then
                    txtSzerMinuty.Focus()
                ElseIf txtNS.Text = "" Then
                    txtNS.Focus()
                End If
            ElseIf chkGMT.Checked = True Then
                sc = "0"
                txtStrefa.Text = sc
                zmiana = "n"
            Else
                result = MsgBox("Czy chcesz wprowadzić strefy czasowe ze spisu miast ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Przyjęcie państwa i stref czasowych najbliższej miejscowości")
                blokMsgBox = True
                ' Yes sends the user to the town list with okinfo 2. No unlocks txtStrefa so the
                ' zone can be typed by hand.
                If result = MsgBoxResult.Yes Then
                    okinfo = 2
                    cboTowns.Focus()
                Else
                    txtStrefa.ReadOnly = False
                    txtStrefa.TabStop = True
                    txtStrefa.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub chkGMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGMT.Click
        ' A real click clears the guard, so the next CheckedChanged is judged afresh.
        blokMsgBox = False
    End Sub

    Private Sub txtWE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWE.TextChanged
        nom = 1
    End Sub

    Private Sub txtNS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNS.TextChanged
        nom = 1
    End Sub

    Private Sub txtStrefa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefa.TextChanged
        ' The zone is saved as strefazap only while GMT is off, so unticking GMT can restore it.
        If chkGMT.Checked = False Then
            strefazap = txtStrefa.Text
            tetkazap = tetka
        End If
        ' Rejects zones beyond ±12 and five-character entries whose value is under 10. For example
        ' "-1.30" (Val -1.3) is rejected, while "10.30" (Val 10.3) passes.
        If Math.Abs(Val(txtStrefa.Text)) > 12 Or (Len(txtStrefa.Text) = 5 And (Val(txtStrefa.Text) < 10)) Then
            MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            blokMsgBox = True
            txtStrefa.Text = Nothing
            txtStrefa.Focus()
            txtStrefa.ReadOnly = False
        Else
            sc = txtStrefa.Text
            txtStrefa.ReadOnly = True
            txtStrefa.TabStop = False
        End If
        stref = Val(sc)
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"
        ElseIf (stref >= 0 And stref <= 12 And stref = Int(stref)) And sc <> "" Then
            txtCzasStrefowy.Text = "czas " & Mid(czs, (19 * CByte(stref)) + 1, 19)
        ElseIf sc = "1.4" Then
            txtCzasStrefowy.Text = "czas warszawski"
        ElseIf sc = "1.59" Then
            txtCzasStrefowy.Text = "czas kowieński"
        ElseIf sc = "2.02" Then
            txtCzasStrefowy.Text = "czas petersburski"
        ElseIf sc = "2.03" Then
            txtCzasStrefowy.Text = "czas kijowski"
        ElseIf sc = "3.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni"
        ElseIf sc = "3.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni"
        ElseIf sc = "4.02" Then
            txtCzasStrefowy.Text = "czas petersburski letni podwójny"
        ElseIf sc = "4.03" Then
            txtCzasStrefowy.Text = "czas kijowski letni podwójny"
        Else
            txtCzasStrefowy.Text = Nothing
        End If
    End Sub

    Private Sub chkDomy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDomy.CheckedChanged
        wkd = chkDomy.Checked
    End Sub

  
    ''' <summary>
    ''' Stretches the form over the main window, then rescales it only when the zoom state changed
    ''' since the last completed layout.
    ''' </summary>
    Private Sub frmMiastaDMR_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
       
        Dim kontrolki() As Windows.Forms.Control = {panData, Kalendarz, panMiasto, cmdExit, lblEfemerydalny, cmdOK}
        Dim a As Short

        forma = "MiastaDMR"
       
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33

         
        If Deklar.lupka = True Then
            ' Scale factors are relative to a 990×667 base. For example, a width of 1485 gives
            ' skalaX 1.5, and skalaF takes the smaller of the two factors.
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 667
            If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If

        ' While blokuj is set with zoom on, the main window is hidden (opacity 0) and a timer
        ' started before the town data is reloaded.
        If blokuj = True And Deklar.lupka = True Then
            wyrazOpa = "startResize"
            With frmAstrolog
                .Opacity = 0
                .Timer1.Start()
            End With
            wczytajMiastaLocal()
        End If

        ' skalaFormy holds the zoom state of the last settled layout, so this is True only when
        ' zoom was toggled since.
        Deklar.zmianaRozmiaru = (lupka <> skalaFormy)

        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
        ElseIf skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then
            Exit Sub
        Else
            If wybraneTlo <> System.Drawing.Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then
                Me.BackgroundImage = Nothing
            End If
            If blokuj = False Then
                ' Slots 0 to 5 of the karta arrays hold the form-level controls. The calendar
                ' (slot 1) is centred horizontally and keeps an unscaled 8.25 font.
                For a = 0 To 5
                    If a <> 1 Then
                        kontrolki(a).Left = kartaL(a) * skalaX
                        kontrolki(a).Top = kartaT(a) * skalaY
                        kontrolki(a).Width = kartaW(a) * skalaX
                        kontrolki(a).Height = kartaH(a) * skalaY
                        kontrolki(a).Font = New Font(kontrolki(a).Font.Name, kartaF(a) * skalaY, kontrolki(a).Font.Style, kontrolki(a).Font.Unit)
                    Else
                        Kalendarz.Width = kartaW(a) * skalaX
                        Kalendarz.Height = kartaH(a) * skalaY
                        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
                        Kalendarz.Top = kartaT(a) * skalaY
                        Kalendarz.Font = New Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
                    End If
                Next
                ' In VB, True converts to -1, so the width is 118 base units when seconds are
                ' shown and 88 otherwise.
                Czas.Width = (88 - 30 * (liczSekundy = True)) * skalaX
            End If

            ' wejscie is set while the form is hidden, which stops the sky image being put back
            ' behind another form.
            If wybraneTlo <> System.Drawing.Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then
                Me.BackgroundImage = My.Resources.niebo_blue
            End If

            ' Only scale 1, or scales above 1 on both axes, count as a settled layout that records
            ' skalaFormy.
            If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
                zmianaRozmiaru = False
                skalaFormy = lupka
            End If
            kartaW(1) = kartaW(1)
        End If
    End Sub

    Private Sub fraMiasto_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraMiasto.Resize
        If blokuj = False Then
            With optPolskie
                .Left = 0
                .Top = 0
                ' Both option buttons use a base size of 181×31 and are stacked 30 base units
                ' apart, with a 14.25 font scaled by skalaY.
                .Width = 181 * skalaX
                .Height = 31 * skalaY
                .Font = New Font(.Font.Name, 14.25 * skalaY, .Font.Style, .Font.Unit)
            End With
            With optZagraniczne
                .Left = 0
                .Top = 30 * skalaY
                .Width = 181 * skalaX
                .Height = 31 * skalaY
                .Font = New Font(optPolskie.Font.Name, 14.25 * skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)
            End With
        End If
    End Sub

    Private Sub panMiasto_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panMiasto.Resize
        Dim kontrolki() As Windows.Forms.Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDługGeogr, txtDlugStopien, _
                                                    lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, _
                                                    lblSzerGeogr, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, _
                                                    lblSepSzerMinuty, txtNS, _
                                                    lblStrefa, chkGMT, lstStrefy, txtStrefa, txtCzasStrefowy, _
                                                    cboMiasta, cboTown, cboTowns, cmdCzasZegarowy, _
                                                    cmdNoweMiasto, fraMiasto}
        Dim a As Short

        If blokuj = False Then
            ' panMiasto's 27 children use karta slots 15 to 41, in the order of the array above.
            For a = 0 To 26
                kontrolki(a).Left = kartaL(a + 15) * skalaX
                kontrolki(a).Top = kartaT(a + 15) * skalaY
                kontrolki(a).Width = kartaW(a + 15) * skalaX
                kontrolki(a).Height = kartaH(a + 15) * skalaY
                kontrolki(a).Font = New Font(kontrolki(a).Font.Name, kartaF(a + 15) * skalaY, kontrolki(a).Font.Style, kontrolki(a).Font.Unit)
            Next

            ' Coordinate and zone boxes are matched to their neighbours' heights after scaling,
            ' keeping each row level.
            txtCzasStrefowy.Height = txtStrefa.Height
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height

        End If
    End Sub

    Private Sub panData_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panData.Resize
        Dim kontrolki() As Windows.Forms.Control = {lblData, Data, cmdCzasZegarowy, lblCzas, Czas, lblDzienTyg, DzienTygodnia, _
                                                    chkDomy, chkKalendarz}
        Dim a As Short

        If blokuj = False Then
            ' panData's nine children use karta slots 6 to 14.
            For a = 0 To 8
                kontrolki(a).Left = kartaL(a + 6) * skalaX
                kontrolki(a).Top = kartaT(a + 6) * skalaY
                kontrolki(a).Width = kartaW(a + 6) * skalaX
                kontrolki(a).Height = kartaH(a + 6) * skalaY
                kontrolki(a).Font = New Font(kontrolki(a).Font.Name, kartaF(a + 6) * skalaY, kontrolki(a).Font.Style, kontrolki(a).Font.Unit)
            Next
        End If
    End Sub

    Private Sub frmMiastaDMR_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible = True And forma = "MiastaDMR" Then
            ' Shown with this form active: the sky image returns unless the plain grey background
            ' is chosen.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo_blue
            wejscie = False
        ElseIf lupka = True And forma <> "MiastaDMR" And Me.Visible = False Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    Private Sub Kalendarz_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Kalendarz.Resize
        ' The calendar is forced back to its 815×162 base geometry at top 142, centred in the
        ' form. Repeating the same values settles any nested Resize.
        Kalendarz.Width = 815 * skalaX
        Kalendarz.Height = 162 * skalaY
        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
        Kalendarz.Top = 142 * skalaY
        If Kalendarz.Font.Size <> 8.25 Then Kalendarz.Font = New Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
    End Sub

    Private Sub Kalendarz_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Kalendarz.DateSelected
        ' With a range selected, the date box takes the last day.
        Data.Value = Kalendarz.SelectionEnd
    End Sub

End Class
