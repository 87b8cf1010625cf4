' Collects the place and moment for a chart. Choosing an entry in cboTown reads one record from a
' file, fills the coordinate, country and time-zone boxes, and works out a zone code. cmdOK_Click
' then checks the boxes and the date, copies the values into shared variables and shows the chart
' windows. Shared flags steer the handlers: nom is 2 while a record loads, 0 afterwards and 1
' after typing; okinfo set to 1 by txtMiasto_Leave makes the next list pick keep the typed town
' name; blokMsgBox limits the leave prompt to one per visit to the town box.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Cleared each time txtMiasto gains focus and set when txtMiasto_Leave shows its prompt, so
    ''' the prompt appears at most once per visit to the box.
    ''' </summary>
    Dim blokMsgBox As Boolean


    Private Sub cboTown_SelectedIndexChanged(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles cboTown.SelectedIndexChanged

        ' The zone list is shown again below only when the record offers more than one zone.
        lstStrefy.Visible = False

        ' Stays 2 while the record is copied into the boxes and is reset to 0 when the handler
        ' ends, including the early exit when no record number is found.
        nom = 2

        ' Skipped when okinfo is not 0, which happens after txtMiasto_Leave set it to 1 so that
        ' the listed place only lends its data to a typed name.
        If okinfo = 0 Then schowajMiasto()

        ' Each entry must end in "[n]", with n of at most four digits. The last six characters are
        ' cut to five and then stripped up to "[". For "Abc [12]" this gives "c [12", then "[12",
        ' then record 12. If there is no "[", no record is read.
        num = Mid(Microsoft.VisualBasic.Right(cboTown.Text, 6), 1, 5)
        Do While num <> vbNullString AndAlso Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        If num = vbNullString Then
            nom = 0
            Exit Sub
        End If

        ' CShort raises an error if the text after "[" is not a number, for example "[1a".
        CurrentRecord = CShort(Microsoft.VisualBasic.Right(num, Len(num) - 1)) ' rekord, od którego zaczniemy szukać pasującego miasta

        ' Reads record CurrentRecord of the file opened under townsNum into objT. The DirectCast
        ' on the next line fails if that object is not a TownsInfo.
        FileGet(townsNum, objT, CurrentRecord)
        Towns = DirectCast(objT, TownsInfo)

        ' Set before odkodujTown is called and is the record number minus one; record 12 gives 11.
        bkod = CurrentRecord - 1
        odkodujTown()

        ' When townWczyt is not 1, no box is filled and only nom is reset.
        If townWczyt = 1 Then
            ' The town name is copied only for a plain pick (okinfo 0), coordinates for okinfo 0
            ' or 1, and the country in every case.
            If okinfo = 0 Then txtMiasto.Text = Trim(Towns.miasto) ' Wstawienie miasta do TextBox
            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Towns.stopnieDlug)  ' Wstawienie stopni długości do TextBox
                txtDlugMinuty.Text = Trim(Towns.minutyDlug)  ' Wstawienie minut długości do TextBox
                txtWE.Text = Trim(Towns.dlugGeog)  ' Wstawienie kierunku długości geograficznej do TextBox
                txtSzerStopien.Text = Trim(Towns.stopnieSzer)  ' Wstawienie stopni szerokości do TextBox
                txtSzerMinuty.Text = Trim(Towns.minutySzer)  ' Wstawienie minut szerokości do TextBox
                txtNS.Text = Trim(Towns.szerGeog)  ' Wstawienie kierunku szerokości geograficznej do TextBox
            End If
            txtPanstwo.Text = Trim(Towns.panstwo) ' Wstawienie państwa do TextBox
            ' określenie strefy czasowej
            If Trim(Towns.strefa1) = "t" Then ' sprawdzam, czy jest stała czy zmienna strefa civiltime
                tetkamiast = Trim(Towns.strefa2)
                tetka = tetkamiast
                zmiana = "n"
                TabeleStref() ' konwersja na strefy standardowe
                strefazap = sc
            ElseIf Trim(Towns.strefa1) <> Nothing Then
                tetkamiast = "s"

            Else
                tetkamiast = "0"
            End If
            ' The GMT box forces zone "0" for any year. Zones from the record apply only from 1884
            ' on, and earlier dates get sc and tetka "m".
            If chkGMT.Checked = True Then 'sprawdzam, czy jest czas rzeczywisty czy gmt
                tetka = "n"
                sc = "0"
                zmiana = "n"
            ElseIf y >= 1884 And Trim(Towns.strefa1) = "t" Then
                tetka = Trim(Towns.strefa2)
                zmiana = "n"
                sc = strefazap
            ElseIf y >= 1884 And Trim(Towns.strefa1) <> Nothing Then
                tetka = "s"
                txtStrefa.Text = Nothing
                sc = Nothing
                lstStrefy.Items.Clear()
                lstStrefy.Visible = True
                If Trim(Towns.strefa1) <> "" Then
                    lstStrefy.Items.Add(Towns.strefa1)
                End If
                ' A blank strefa2 means there is only one candidate, so it goes straight into
                ' txtStrefa and the list stays hidden.
                If Trim(Towns.strefa2) <> "" Then
                    lstStrefy.Items.Add(Towns.strefa2)
                Else
                    txtStrefa.Text = Trim(Towns.strefa1)
                    lstStrefy.Visible = False
                End If
                ' The list is made taller when there is a third candidate: 61 instead of 42.
                If Trim(Towns.strefa3) <> "" Then
                    lstStrefy.Items.Add(Towns.strefa3)
                    lstStrefy.Height = 61
                Else
                    lstStrefy.Height = 42
                End If
                If Trim(Towns.strefa4) <> "" Then
                    lstStrefy.Items.Add(Towns.strefa4)
                End If
                If Trim(Towns.strefa5) <> "" Then
                    lstStrefy.Items.Add(Towns.strefa5)
                End If
                ' A single candidate is taken directly. With two or more, the user is told to
                ' choose, and the first one is preselected.
                If lstStrefy.Items.Count = 1 Then
                    sc = Trim(lstStrefy.Items(0).ToString)
                    strefazap = sc
                Else
                    lstStrefy.Visible = True
                    MsgBox("Wybierz właściwą strefę czasową z " & lstStrefy.Items.Count.ToString & " możliwych stref", MsgBoxStyle.Exclamation, "Wybór strefy czasowej")
                    lstStrefy.SelectedIndex = 0
                End If

            ElseIf y >= 1884 Then
                result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf _
                    & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenewich ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Określenie strefy czasowej")
                If result = vbYes Then
                    ' Rounds the longitude in hours to the nearest whole zone, with Int flooring
                    ' toward minus infinity. 21°00' E gives 21/15+0.5=1.9, so "1". 75°30' W gives
                    ' -75.5/15+0.5=-4.53, so "-5".
                    sc = Int(If(txtWE.Text = "W", -1, 1) * (txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 1 / 2).ToString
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

            ' Longitude is turned into decimal degrees with west negative, and latitude with south
            ' negative; 52°30' S becomes -52.5.
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            lm = l1m + l2m / 60
            If txtWE.Text = "W" Then lm = -lm
            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            bm = b1m + b2m / 60
            If txtNS.Text = "S" Then bm = -bm
            dg = txtWE.Text
            sg = txtNS.Text
            txtStrefa.Text = sc
            tetkazap = tetka
            ' Reset so that the next pick from the list fills every box again.
            okinfo = 0
        End If
        nom = 0
    End Sub


    ''' <summary>
    ''' Starts entry of an unlisted town: it resets nom, calls schowajMiasto and sets tetka to "n"
    ''' under GMT, otherwise to Nothing, before putting focus in the name box.
    ''' </summary>
    Private Sub cmdMiasto_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles cmdNoweMiasto.Click

        nom = 0
        schowajMiasto()

        If chkGMT.Checked = True Then tetka = "n" Else tetka = Nothing

        txtMiasto.Focus()
    End Sub


    ''' <summary>
    ''' Focus goes to cboMiasta only when cityWczyt(6) is above 3 and that list is visible;
    ''' otherwise it goes to the name box.
    ''' </summary>
    Private Sub optPolskie_CheckedChanged(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles optPolskie.CheckedChanged

        schowajMiasto()

        If optPolskie.Checked = True Then
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If
        If cityWczyt(6) > 3 And cboMiasta.Visible = True Then
            cboMiasta.Focus()
        Else
            txtMiasto.Focus()
        End If
    End Sub


    ''' <summary>
    ''' cboTown gets focus unless cityWczyt(6) is 2 or 6, and cboTowns unless it is 0 or 4. Each
    ''' also needs its list to be enabled, and the name box is the fallback.
    ''' </summary>
    Private Sub optZagraniczne_CheckedChanged(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles optZagraniczne.CheckedChanged

        schowajMiasto()

        If optZagraniczne.Checked = True Then
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If
        If cityWczyt(6) <> 2 And cityWczyt(6) <> 6 And cboTown.Enabled = True Then
            cboTown.Focus()
        ElseIf cityWczyt(6) <> 0 And cityWczyt(6) <> 4 And cboTowns.Enabled = True Then
            cboTowns.Focus()
        Else
            txtMiasto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order: coordinates, name and country, Polish coordinate ranges, undefined
    ''' hour, asteroid year range, then the Gregorian warning. gFlag is 1 while checking and becomes
    ''' 2 only when the chart data is accepted.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
Dim scString As String
        gFlag = 1

        If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" _
            Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
            MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            ' For typed data (nom 0), focus goes to the first empty coordinate box. Otherwise it
            ' goes back to the list the data came from.
            If nom = 0 Then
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
                If optPolskie.Checked = True Then
                    cboMiasta.Focus()
                Else
                    ' A list whose text begins with " alfabet" is passed over, and focus falls
                    ' through to the other list or to cmdCzasZegarowy.
                    If Microsoft.VisualBasic.Left(cboTown.Text, 8) <> " alfabet" Then
                        cboTown.Focus()
                    ElseIf Microsoft.VisualBasic.Left(cboTowns.Text, 8) <> " alfabet" Then
                        cboTowns.Focus()
                    Else
                        cmdCzasZegarowy.Focus()
                    End If

                End If
            End If

            Exit Sub
        ElseIf txtMiasto.Text = "" Or txtPanstwo.Text = "" Then
            MsgBox("Uzupełnij brakujące dane", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
            If txtMiasto.Text = "" Then
                txtMiasto.Focus()
            ElseIf txtPanstwo.Text = "" Then
                txtPanstwo.Focus()
            End If
        Else

            ' Polish places must lie between 14° and 26° E and between 49° and 55° N, judged by
            ' whole degrees only. A failed check clears the degree box.
            If (txtDlugStopien.Value > 26 Or txtDlugStopien.Value < 14) And optPolskie.Checked = True Then
                MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
                txtDlugStopien.Text = ""
                txtDlugStopien.Focus()
                Exit Sub
            ElseIf (txtSzerStopien.Value > 55 Or txtSzerStopien.Value < 49) And optPolskie.Checked = True Then
                MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
                txtSzerStopien.Text = ""
                txtSzerStopien.Focus()
                Exit Sub
            ElseIf sc = "?" Then
                MsgBox(" Podana godzina jest niezdefiniowana ze względu na zmianę czasu", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Exit Sub
            ElseIf (Microsoft.VisualBasic.Left(horoskop, 7) = "szukAsp" Or (lw = "f" And (aw = "4" Or aw = "5")) Or horoskop = "aspekty" Or horoskop = "ingresy") And (kszu = 6 Or kszu = 11 Or kszu = 12) And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
                MsgBox("Planetka poza zakresem czasowym obliczeń", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Exit Sub
            ElseIf horoskop = "planetoidyTran" And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
                MsgBox("Planetki poza zakresem czasowym obliczeń", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Exit Sub
            Else
                ' The date and time are read from the pickers only when kal is True. Seconds are
                ' read only when they are counted, and are 0 otherwise.
                If kal = True Then
                    d = Data.Value.Day
                    m = Data.Value.Month
                    y = Data.Value.Year
                    g = Czas.Value.Hour
                    f = Czas.Value.Minute
                    If liczSekundy = True Then
                        skd = Czas.Value.Second
                    Else
                        skd = 0
                    End If
                End If

                If uniw = 0 Then MsgBox("Uwaga! Wybrany jest efemerydalny," & vbCrLf _
                    & "a nie rzeczywisty czas obliczeń,", MsgBoxStyle.Exclamation, _
                    "Czas obliczeń - obliczenia w czasie TDT")

                Dim pt As String
                pt = txtPanstwo.Text


                ' And binds tighter than Or, so each country is paired with its own cutoff year.
                ' For example, "Russia" in 1900 triggers the prompt, while "Russia" in 1920 does
                ' not.
                If lblData.Text = "data gregoriańska" And ((pt = "England" Or pt = "Scotland" Or pt = "Sweden" Or pt = "Finland") And y < 1753 Or pt = "Denmark" And y < 1700 Or (pt = "Austria" Or pt = "Czechy") And y < 1584 Or pt = "Japan" And y < 1873 Or pt = "Bulgaria" And y < 1916 Or pt = "Romania" And y < 1919 Or pt = "Turkey" And y < 1917 Or pt = "Russia" And y < 1918 Or pt = "Greece" And y < 1924) Then
                    result = MsgBox("Przyjęto datę gregoriańską, ale sprawdź dane, bo w roku " & y.ToString _
                        & " w państwie " & pt & " obowiązywał kalendarz juliański" & vbCrLf _
                        & "Czy chcesz mimo to wykreślić horoskop z datą gregoriańską?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                        "Określenie obowiązującego kalendarza")
                    If result = vbNo Then
                        Exit Sub
                    End If
                End If

                ' The checked values are copied into the *form variables. skdform changes only
                ' when seconds are counted, but sform always receives skd.
                yform = y
                mform = m
                dform = d
                gform = g
                fform = f
                If liczSekundy = True Then skdform = skd
                sform = skd
                scString = vbNullString
                ' The zone is read back from txtStrefa, so a value the user typed or picked there
                ' replaces the one computed on selection.
                sc = txtStrefa.Text
                scform = sc
                l1m = txtDlugStopien.Value
                l2m = txtDlugMinuty.Value
                lm = l1m + l2m / 60
                If txtWE.Text = "W" Then lm = -lm
                b1m = txtSzerStopien.Value
                b2m = txtSzerMinuty.Value
                bm = b1m + b2m / 60
                If txtNS.Text = "S" Then bm = -bm
                mt = Trim(txtMiasto.Text)
                ptw = Trim(txtPanstwo.Text)
                If optPolskie.Checked = True Then mpol = "p" Else mpol = "z"
                wkd = chkDomy.Checked

                ' A chart is drawn without houses only when the houses box is unchecked, lw is
                ' "t", the mode is not "wektor" and grafik is False.
                If wkd = False And lw = "t" And horoskop <> "wektor" And grafik = False Then
                    bezdom = "t"
                    sd = "Bez domów"
                Else
                    bezdom = "n"
                    sd = sysd
                End If
                ' Outside GMT mode, the zone and its kind are saved for later use.
                If gmtek = False Then
                    strefazap = sc
                    tetkazap = tetka
                End If


                osoba1 = ""
                datybiez()
                osoba2 = databiez
                osoba3 = mt
                ' The country is added to the place label for every country except "Polska".
                If Trim(ptw) <> "Polska" Then
                    osoba3 = mt & " " & Trim(ptw)
                End If
                If lblCzas.Text = "czas rzeczywisty" Then
                    unic = 1
                Else
                    unic = 0
                End If

                ' Both windows are hidden and gFlag becomes 2 before the chart is drawn. For
                ' "elekcja" and "pusty" nothing is shown again here.
                Me.Hide()
                frmAstrolog.Hide()
                gFlag = 2
                wloz = True
                If grafik = True Then
                    ytd = y
                    mtd = m
                    dtd = d
                End If
                If horoskop <> "elekcja" And horoskop <> "pusty" Then
                    wyliczone = True
                    wloz = True
                    frm1.Show()
                    wpiszTytuł()
                    frmAstrolog.Show()
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Leaves without drawing: gFlag 0 marks the entry as cancelled, and menu 1 is reloaded.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Me.Hide()
        frmAstrolog.Hide()
        gFlag = 0
        wczytajMenu(1)
    End Sub


    Private Sub txtMiasto_Enter(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtMiasto.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Enter, or any key except Backspace once the name has 24 characters, is swallowed and moves
    ''' focus to the country box; only the length case shows a message. In a read-only box, the user
    ''' is sent to the new-town button instead. Every key sets nom to 1, even a swallowed one.
    ''' </summary>
    Private Sub txtMiasto_KeyPress(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 13 Or (Len(txtMiasto.Text) = 24 And KeyAscii <> 8) Then

            If KeyAscii <> 13 Then MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, _
                "Długość wprowadzanej miejscowości")
            KeyAscii = 0
            txtPanstwo.Focus()
        ElseIf txtMiasto.ReadOnly = True Then
            MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk " & Chr(34) & "Nowa miejscowość" & Chr(34), _
                MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
            cmdNoweMiasto.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        nom = 1
        If (KeyAscii = 0) Then
            e.Handled = True
        End If
    End Sub


    Private Sub txtMiasto_Leave(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles txtMiasto.Leave
        ' The prompt offers borrowing data from a listed place only when a name was typed and all
        ' four coordinate number boxes are still empty. A "yes" sets okinfo to 1 and opens the
        ' matching list.
        If blokMsgBox = False And txtMiasto.Text <> Nothing Then
            If txtDlugStopien.Text = Nothing And txtDlugMinuty.Text = Nothing And txtSzerStopien.Text = Nothing And txtSzerMinuty.Text = Nothing Then
                blokMsgBox = True
                mt = Trim(txtMiasto.Text)
                If optPolskie.Checked = True Then
                    result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne i strefę najbliższej miejscowości ze spisu miejscowości?", _
                        MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                        "Wprowadzanie współrzędnych geogr. i stref czasowych nowej miejscowości")
                    If result = vbYes Then
                        okinfo = 1
                        cboMiasta.Focus()
                    Else
                        txtDlugStopien.Focus()
                    End If

                Else
                    result = MsgBox("Czy chcesz wprowadzić państwo, przybliżone współrzędne najbliższej miejscowości i strefę ze spisu miejscowości?", _
                        MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                        "Wprowadzanie państwa, współrzędnych geogr. i stref czasowych nowej miejscowości")
                    If result = vbYes Then
                        okinfo = 1
                        cboTowns.Focus()
                    Else
                        txtPanstwo.Focus()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same 24-character cap and Enter handling as the town name box, but focus moves on to the
    ''' longitude degrees.
    ''' </summary>
    Private Sub txtPanstwo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii = 13 Or (Len(txtPanstwo.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego państwa")
            KeyAscii = 0
            txtDlugStopien.Focus()
        End If

        e.KeyChar = Chr(KeyAscii)

        nom = 1

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtPanstwo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPanstwo.Leave
        ' Leaving an empty country box while a town name is set shows a message and puts focus
        ' back. A non-empty box updates ptw.
        If txtPanstwo.Text <> Nothing Then ptw = Trim(txtPanstwo.Text) Else If txtMiasto.Text <> Nothing Then MsgBox("Wprowadż nazwę państwa", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych") : txtPanstwo.Focus()
    End Sub


End Class
