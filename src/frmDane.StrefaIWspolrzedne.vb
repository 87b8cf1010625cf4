' Event handlers on the data form that check and commit time-zone offsets and geographic
' coordinates typed by the user. The zone entry boxes 4 and 5 check each offset for range and for
' duplicates, then turn it into a zone button. The GMT check box, the latitude-minutes box and the
' zone box read and write the shared zone state: sc, stref, tetka, tetkazap, tetkamiast and
' strefazap. Leaving latitude minutes computes lm and bm and resolves the zone through
' ZnajdzTabliceStrefy, znajdzTetkeMiasta and TabeleStref. Most handlers do nothing while
' blokMsgBox is set, each handler that shows a message sets it, and chkGMT_Click clears it.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles leaving the fourth zone entry box. Without a city name the entry is cleared and
    ''' focus goes to txtMiasto. An out-of-range value, or one equal to buttons 1–3, is rejected and
    ''' refocused. An empty box ends entry by hiding boxes 4 and 5. Any other value becomes the
    ''' caption of button 4.
    ''' </summary>
    Private Sub txtStrefyTowns4_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefyTowns4.Leave

        If Not blokMsgBox Then
            If txtMiasto.Text = "" Then
                txtStrefyTowns4.Text = Nothing
                VB.MsgBox("Najpierw wprowadź nazwę miejscowości", _
                            MsgBoxStyle.Exclamation, "Wprowadzanie danych miejscowości")
                blokMsgBox = True
                txtMiasto.ReadOnly = False
                txtMiasto.Focus()
            ElseIf (Math.Abs(Val(txtStrefyTowns4.Text)) > 12) _
               Or (Len(txtStrefyTowns4.Text) = 5 And Val(txtStrefyTowns4.Text) < 10) Then
                ' Val reads only the leading number, so |Val| > 12 rejects "13" or "-12.5". A
                ' five-character entry must be worth at least 10: "11.30" passes, while "1.234"
                ' and "-1.50" are rejected.
                VB.MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", _
                          MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns4.Text = ""
                txtStrefyTowns4.Focus()
            ElseIf (txtStrefyTowns4.Text <> Nothing) And (Val(cmdStrefyTowns1.Text) = Val(txtStrefyTowns4.Text) _
            Or Val(cmdStrefyTowns2.Text) = Val(txtStrefyTowns4.Text) _
            Or Val(cmdStrefyTowns3.Text) = Val(txtStrefyTowns4.Text)) Then
                ' Duplicates are compared with Val, not as text, so "2" and "2.0" count as the
                ' same zone.
                VB.MsgBox("Wprowadzona strefa czasowa już wystąpiła.", _
                            MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns4.Text = ""
                txtStrefyTowns4.Focus()
            ElseIf txtStrefyTowns4.Text = "" Then
                ' Setting blokMsgBox before the dialog opens means any guarded Leave handler that
                ' runs in the meantime does nothing.
                blokMsgBox = True
                txtStrefyTowns4.Visible = False
                txtStrefyTowns5.Visible = False
                VB.MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", _
                            MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")

                cmdStrefyTowns1.Focus()
            Else
                ' The value moves onto button 4 and the entry box is hidden; box 5 is not shown
                ' here.
                cmdStrefyTowns4.Visible = True
                cmdStrefyTowns4.Text = txtStrefyTowns4.Text
                txtStrefyTowns4.Text = ""
                txtStrefyTowns4.Visible = False
            End If
        End If

    End Sub
    ''' <summary>
    ''' Works like the handler for box 4, except that duplicates are checked against buttons 1–4.
    ''' Because no sixth box follows, an accepted value also ends entry and asks the user to pick
    ''' the current zone.
    ''' </summary>
    Private Sub txtStrefyTowns5_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefyTowns5.Leave
        If Not blokMsgBox Then
            If txtMiasto.Text = "" Then
                txtStrefyTowns5.Text = Nothing
                VB.MsgBox("Najpierw wprowadź nazwę miejscowości", _
                            MsgBoxStyle.Exclamation, "Wprowadzanie danych miejscowości")
                blokMsgBox = True
                txtMiasto.ReadOnly = False
                txtMiasto.Focus()
            ElseIf ((Math.Abs(Val(txtStrefyTowns5.Text)) > 12) _
               Or (Len(txtStrefyTowns5.Text) = 5 And Val(txtStrefyTowns5.Text) < 10)) Then
                VB.MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", _
                          MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns5.Text = ""
                txtStrefyTowns5.Focus()
            ElseIf (txtStrefyTowns5.Text <> Nothing) And (Val(cmdStrefyTowns1.Text) = Val(txtStrefyTowns5.Text) _
            Or Val(cmdStrefyTowns2.Text) = Val(txtStrefyTowns5.Text) _
            Or Val(cmdStrefyTowns3.Text) = Val(txtStrefyTowns5.Text) _
            Or Val(cmdStrefyTowns4.Text) = Val(txtStrefyTowns5.Text)) Then
                VB.MsgBox("Wprowadzona strefa czasowa już wystąpiła.", _
                            MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns5.Text = ""
                txtStrefyTowns5.Focus()
            ElseIf txtStrefyTowns5.Text = "" Then
                blokMsgBox = True
                txtStrefyTowns5.Visible = False
                VB.MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", _
                            MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                cmdStrefyTowns1.Focus()
            Else
                ' After storing the fifth zone, the user is sent straight to choosing among the
                ' buttons.
                cmdStrefyTowns5.Visible = True
                cmdStrefyTowns5.Text = txtStrefyTowns5.Text
                txtStrefyTowns5.Text = ""
                txtStrefyTowns5.Visible = False
                VB.MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", _
                           MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                cmdStrefyTowns1.Focus()
            End If
        End If
    End Sub

    '======================================================================
    Private Sub chkGMT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGMT.CheckedChanged

        ' GMT is refused when yp is below 1884 or the zone is already local ("m"); the message
        ' itself appears only when nom < 2. Unchecking the box re-raises CheckedChanged, but
        ' blokMsgBox is already set, so that nested call only falls into the final Else branch.
        If Not blokMsgBox And (yp < 1884 Or sc = "m" Or tetka = "m") Then

            blokMsgBox = True
            If nom < 2 Then VB.MsgBox("Czas GMT nie ma sensu przed wprowadzeniem stref czasowych", _
                         MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            chkGMT.Checked = False
            txtStrefa.Text = "m"
            sc = "m"
            tetka = "m"

        ElseIf Not blokMsgBox Then
            ' Checking GMT forces tetka "n" and sc "0", which txtSzerMinuty_Leave later maps back
            ' to a zone of "0".
            gmtek = chkGMT.Checked
            If gmtek Then
                tetka = "n"
                sc = "0"
            Else
                ' On unchecking, the city's zone is restored only when the mode is not "Projekt"
                ' and every city and coordinate field is filled. Otherwise sc is cleared and tetka
                ' is set to "0", which makes txtSzerMinuty_Leave call znajdzTetkeMiasta.
                If nieradix <> "Projekt" And txtMiasto.Text <> Nothing And txtPanstwo.Text <> Nothing _
                And txtDlugStopien.Text <> Nothing And txtDlugMinuty.Text <> Nothing _
                And txtWE.Text <> Nothing And txtSzerStopien.Text <> Nothing _
                And txtSzerMinuty.Text <> Nothing And txtNS.Text <> Nothing Then

                    tetka = tetkamiast
                    ' The saved zone strefazap is reused unless nom is 1 or nothing was saved; in
                    ' those cases SprawdzStrefe(2) runs with zmiana "u".
                    If nom <> 1 And strefazap <> Nothing Then
                        sc = strefazap
                    Else
                        zmiana = "u"
                        SprawdzStrefe(2)  'pytanie
                    End If
                Else
                    sc = Nothing
                    tetka = "0"
                End If
            End If
            ' Assigning txtStrefa.Text raises txtStrefa_TextChanged, which acts only while
            ' txtStrefa is read-only.
            tetkazap = tetka
            txtStrefa.Text = sc

        Else
            ' While blokMsgBox is set, any change to the box is undone.
            chkGMT.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only when mpol is "p". When a field is incomplete and nom is 0, focus moves to the
    ''' first empty field in this order: longitude degrees, longitude minutes, WE, latitude degrees,
    ''' latitude minutes, NS. With any other nom, focus goes to cboMiasta instead.
    ''' </summary>
    Private Sub txtSzerMinuty_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Leave
        If Not blokMsgBox And mpol = "p" Then
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" _
            Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                If nom = 0 Then
                    VB.MsgBox("Uzupełnij współrzędne geograficzne", _
                              MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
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
                Else
                    cboMiasta.Focus()
                End If
            Else
                ' Degrees and minutes become decimal degrees, for example 21° 30' gives 21 + 30/60
                ' = 21.5. WE and NS are not applied here.
                lm = txtDlugStopien.Value + txtDlugMinuty.Value / 60
                bm = txtSzerStopien.Value + txtSzerMinuty.Value / 60
                ' "m", "n" and "t" set sc directly; "s" keeps the current sc; any other tetka,
                ' including "0", triggers ZnajdzTabliceStrefy.
                If tetka = "m" Then
                    sc = "m"
                    txtStrefa.Text = sc
                ElseIf tetka = "n" Then
                    sc = "0"
                    txtStrefa.Text = sc
                ElseIf tetka = "t" Then
                    sc = sct15
                    txtStrefa.Text = sc
                ElseIf tetka <> "s" Then
                    ZnajdzTabliceStrefy()
                End If

                ' If the table lookup still leaves tetka at "0", the city's own value is looked up
                ' next.
                If tetka = "0" Then
                    znajdzTetkeMiasta()
                End If
                ' A positive numeric tetka runs TabeleStref with zmiana "n". The resulting sc is
                ' shown, remembered as tetkamiast, and focus moves to the draw button.
                If Val(tetka) > 0 Then
                    zmiana = "n"
                    TabeleStref()
                    txtStrefa.Text = sc
                    tetkamiast = tetka
                    cmdWykreslHoroskop.Focus()
                ElseIf tetka <> "m" And tetka <> "t" And tetka <> "n" Then
                    VB.MsgBox("Celem określenia strefy czasowej wskaż ze spisu najbliższą miejscowość.", _
                              MsgBoxStyle.Information, "Wprowadzanie stref czasowych nowej miejscowości")
                    blokMsgBox = True
                    okinfo = 2
                    cboMiasta.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With mpol "p", longitude degrees must lie between 14 and 27. An empty box is allowed, and
    ''' this check ignores blokMsgBox.
    ''' </summary>
    Private Sub txtDlugStopien_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDlugStopien.Leave
        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> Nothing Then
            VB.MsgBox("Wprowadzone współrzędne są nieprawidłowe.", _
                      MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = Nothing
            txtDlugStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' With mpol "p", latitude degrees must lie between 48 and 55, and an empty box is allowed.
    ''' </summary>
    Private Sub txtSzerStopien_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSzerStopien.Leave
        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> Nothing Then
            VB.MsgBox("Wprowadzone współrzędne są nieprawidłowe.", _
                      MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = Nothing
            txtSzerStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' On a read-only box, a mouse press writes l1m back into it; the other three handlers below do
    ''' the same with l2m, b1m and b2m.
    ''' </summary>
    Private Sub txtDlugStopien_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown
        If txtDlugStopien.ReadOnly Then
            txtDlugStopien.Value = l1m
        End If
    End Sub

    Private Sub txtDlugMinuty_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown
        If txtDlugMinuty.ReadOnly Then
            txtDlugMinuty.Value = l2m
        End If
    End Sub

    Private Sub txtSzerStopien_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown
        If txtSzerStopien.ReadOnly Then
            txtSzerStopien.Value = b1m
        End If
    End Sub

    Private Sub txtSzerMinuty_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown
        If txtSzerMinuty.ReadOnly Then
            txtSzerMinuty.Value = b2m
        End If
    End Sub

    ''' <summary>
    ''' Clearing the flag here lets the guarded handlers validate again after a deliberate click on
    ''' the GMT box.
    ''' </summary>
    Private Sub chkGMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGMT.Click
        blokMsgBox = False
    End Sub
    ''' <summary>
    ''' Acts only while the zone box is editable. It applies the same range rule as the entry boxes,
    ''' then locks the box and commits the value as sc and stref.
    ''' </summary>
    Private Sub txtStrefa_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefa.Leave
        If txtStrefa.ReadOnly = False Then
            If (Math.Abs(Val(txtStrefa.Text)) > 12) _
               Or (Len(txtStrefa.Text) = 5 And Val(txtStrefa.Text) < 10) Then
                VB.MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", _
                          MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")

                blokMsgBox = True
                txtStrefa.Text = Nothing
                txtStrefa.Focus()
                txtStrefa.ReadOnly = False
            Else
                ' Changing ReadOnly does not change Text, so locking the box here does not trigger
                ' txtStrefa_TextChanged.
                txtStrefa.ReadOnly = True
                txtCzasStrefowy.Focus()

                sc = txtStrefa.Text
                txtStrefa.ReadOnly = True
                ' In a single-line If, both statements after Then are conditional, so the GMT case
                ' updates neither strefazap nor tetkazap.
                If Not chkGMT.Checked Then strefazap = sc : tetkazap = tetka
                stref = Val(sc)
                If sc = "m" Then
                    txtCzasStrefowy.Text = "czas miejscowy"

                ElseIf stref >= 0 And stref <= 12 And stref = VB.Int(stref) And Not sc = "" Then
                    txtCzasStrefowy.Text = "czas " + VB.Mid(czs, 19 * CByte(stref) + 1, 19)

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

                ' Hiding cmdStrefyTowns1 also hides cmdStrefyTowns0 and lblStrefy through its
                ' VisibleChanged handler.
                If txtStrefa.Text <> Nothing Then
                    cmdStrefyTowns0.Visible = False
                    cmdStrefyTowns1.Visible = False
                    cmdStrefyTowns2.Visible = False
                    cmdStrefyTowns3.Visible = False
                    cmdStrefyTowns4.Visible = False
                    cmdStrefyTowns5.Visible = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when code writes into the locked box. An invalid value is cleared and the zone is
    ''' looked up again through the same chain used on leaving latitude minutes.
    ''' </summary>
    Private Sub txtStrefa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefa.TextChanged
        If Not txtStrefa.ReadOnly Then Exit Sub
        If (Math.Abs(Val(txtStrefa.Text)) > 12) _
           Or (Len(txtStrefa.Text) = 5 And Val(txtStrefa.Text) < 10) Then
            VB.MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", _
                      MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            blokMsgBox = True
            ' Clearing the text re-enters this handler while the box is still read-only. That
            ' nested pass takes the Else branch with empty text, so sc becomes empty and the label
            ' is cleared before the lookup runs.
            txtStrefa.Text = Nothing
            ZnajdzTabliceStrefy()
            If tetka = "0" Then
                znajdzTetkeMiasta()
            End If
            If Val(tetka) > 0 Then
                zmiana = "n"
                TabeleStref()  'czasem znów pyta o Tetke
                ' Writing sc back re-enters the handler once more, this time committing it as a
                ' valid value.
                txtStrefa.Text = sc
                tetkamiast = tetka
                txtStrefa.ReadOnly = True
                cmdWykreslHoroskop.Focus()
            Else
                ' When no zone can be found, the box is unlocked for manual entry, and
                ' txtStrefa_Leave validates it afterwards.
                txtStrefa.Focus()
                txtStrefa.ReadOnly = False
                Exit Sub
            End If
        Else
            sc = txtStrefa.Text
        End If

        ' TabStop is turned off so that tabbing skips the committed zone.
        txtStrefa.ReadOnly = True
        txtStrefa.TabStop = False
        If Not chkGMT.Checked Then strefazap = sc : tetkazap = tetka
        stref = Val(sc)
        If sc = "m" Then
            txtCzasStrefowy.Text = "czas miejscowy"

        ElseIf stref >= 0 And stref <= 12 And stref = VB.Int(stref) And sc <> Nothing Then
            txtCzasStrefowy.Text = "czas " + VB.Mid(czs, 19 * CByte(stref) + 1, 19)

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

        If txtStrefa.Text <> Nothing Then
            cmdStrefyTowns0.Visible = False
            cmdStrefyTowns1.Visible = False
            cmdStrefyTowns2.Visible = False
            cmdStrefyTowns3.Visible = False
            cmdStrefyTowns4.Visible = False
            cmdStrefyTowns5.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' The zone button 0 selects local time: tetka, tetkazap, sc and scdek all end as "m". If the
    ''' box is read-only, setting its text also runs txtStrefa_TextChanged.
    ''' </summary>
    Private Sub cmdMiejscowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStrefyTowns0.Click
        txtStrefa.Text = "m"
        tetka = "m"
        tetkazap = tetka
        sc = Trim(txtStrefa.Text)
        scdek = sc
        sc = "m"
        scdek = "m"
        ' This test reads button 1 before the lines below hide it. tetkamiast becomes "s" when a
        ' zone list was on display, otherwise "m".
        If cmdStrefyTowns1.Visible Then tetkamiast = "s" Else tetkamiast = "m"

        cmdStrefyTowns0.Visible = False
        cmdStrefyTowns1.Visible = False
        cmdStrefyTowns2.Visible = False
        cmdStrefyTowns3.Visible = False
        cmdStrefyTowns4.Visible = False
        cmdStrefyTowns5.Visible = False

    End Sub

    ''' <summary>
    ''' Button 0 and lblStrefy follow the visibility of button 1, so hiding button 1 hides the whole
    ''' choice panel.
    ''' </summary>
    Private Sub cmdStrefyTowns1_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStrefyTowns1.VisibleChanged
        cmdStrefyTowns0.Visible = cmdStrefyTowns1.Visible
        lblStrefy.Visible = cmdStrefyTowns1.Visible
        If cmdStrefyTowns0.Visible Then lblStrefy.Text = "wybór strefy czas (ss.ss)"
    End Sub

    ''' <summary>
    ''' When entry box 1 appears, the label switches from choosing a zone to listing the zones that
    ''' occur.
    ''' </summary>
    Private Sub txtStrefyTowns1_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStrefyTowns1.VisibleChanged
        If txtStrefyTowns1.Visible Then lblStrefy.Text = "występujące strefy czasowe (ss.ss)"
    End Sub

    ''' <summary>
    ''' When spb is 1, the user only gets a warning; the option selection itself is not undone.
    ''' </summary>
    Private Sub optPolskie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optPolskie.Click
        If spb = 1 Then
            VB.MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", _
                MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
        End If
    End Sub

    Private Sub optZagraniczne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optZagraniczne.Click
        If spb = 1 Then
            VB.MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", _
                MsgBoxStyle.Exclamation, "Spis bieżący danych horoskopowych")
        End If
    End Sub

    ''' <summary>
    ''' chkZostaw is shown and hidden together with the clock-time button.
    ''' </summary>
    Private Sub cmdCzasZegarowy_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.VisibleChanged
        chkZostaw.Visible = cmdCzasZegarowy.Visible
    End Sub


End Class
